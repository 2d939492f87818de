' A small stand-in for the framework's charting control, because Mono's copy of
' System.Windows.Forms.DataVisualization throws NotImplementedException at ChartAreas.Add.
' This file: the chart area with its axes and cursors, and the layout that maps data values to
' pixels. Painting, hit testing and the program's ValueToPixelPosition calls all use that one
' layout, so pictures lined up with ValueToPixelPosition match what is drawn.

Imports System.Collections.Generic
Imports System.Drawing
Imports System.Globalization
Imports System.Linq

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>The plot of a chart: two axes and two cursors. Its series are all of the chart's.</summary>
    Public Class ChartArea
        Inherits ChartNamedElement

        Friend Const TickLength As Integer = 5

        Public Sub New()
            AxisX = New Axis(Me, True)
            AxisY = New Axis(Me, False)
            CursorX = New Cursor(Me)
            CursorY = New Cursor(Me)
        End Sub

        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property CursorX As Cursor
        Public ReadOnly Property CursorY As Cursor

        ''' <summary>
        ''' Where the plot rectangle lies in the chart's client area now, and the axis ranges and
        ''' ticks. Margins leave room for the tick labels and the titles; an area fills the chart.
        ''' </summary>
        Friend Function GetLayout() As AreaLayout
            Dim size As Size = If(Owner Is Nothing, New Size(300, 300), Owner.ClientSize)
            Dim font As Font = If(Owner Is Nothing, Control.DefaultFont, Owner.Font)
            Dim lineHeight As Integer = font.Height
            Dim edge As Integer = 6 + If(Owner Is Nothing, 0, Math.Max(0, Owner.BorderlineWidth))

            Dim layout As New AreaLayout()
            Dim xRange As (Min As Double, Max As Double) = AxisX.Range()
            Dim yRange As (Min As Double, Max As Double) = AxisY.Range()
            layout.XMin = xRange.Min : layout.XMax = xRange.Max
            layout.YMin = yRange.Min : layout.YMax = yRange.Max

            ' Top and bottom first: the Y labels (and so the left margin) depend on the height.
            Dim top As Integer = edge + lineHeight \ 2
            Dim bottom As Integer = edge + TickLength + lineHeight
            If AxisX.Title <> "" Then bottom += 4 + LineCount(AxisX.Title) * lineHeight
            Dim plotHeight As Integer = Math.Max(10, size.Height - top - bottom)
            layout.YTicks = AxisY.Ticks(layout.YMin, layout.YMax, plotHeight / (lineHeight * 2.0))

            Dim labelWidth As Integer = layout.YTicks.Select(Function(v) TextRenderer.MeasureText(Axis.Label(v), font).Width).DefaultIfEmpty(0).Max()
            Dim left As Integer = edge + labelWidth + TickLength + 2
            If AxisY.Title <> "" Then left += lineHeight + 4
            ' The last X label is centred on the right end, so half of it needs room.
            Dim lastWidth As Integer = TextRenderer.MeasureText(Axis.Label(layout.XMax), font).Width
            Dim right As Integer = edge + lastWidth \ 2
            Dim plotWidth As Integer = Math.Max(10, size.Width - left - right)
            layout.XTicks = AxisX.Ticks(layout.XMin, layout.XMax, plotWidth / (lastWidth + 20.0))

            layout.Plot = New Rectangle(left, top, plotWidth, plotHeight)
            Return layout
        End Function

        Friend Shared Function LineCount(text As String) As Integer
            Return text.Split(ChrW(10)).Length
        End Function
    End Class

    ''' <summary>The plot rectangle in pixels and the value ranges it shows.</summary>
    Friend NotInheritable Class AreaLayout
        Public Plot As Rectangle
        Public XMin, XMax, YMin, YMax As Double
        Public XTicks, YTicks As List(Of Double)

        Public Function XToPixel(value As Double) As Double
            Return Plot.Left + (value - XMin) / (XMax - XMin) * Plot.Width
        End Function

        Public Function YToPixel(value As Double) As Double
            Return Plot.Bottom - (value - YMin) / (YMax - YMin) * Plot.Height
        End Function

        Public Function PixelToX(pixel As Double) As Double
            Return XMin + (pixel - Plot.Left) / Plot.Width * (XMax - XMin)
        End Function

        Public Function PixelToY(pixel As Double) As Double
            Return YMin + (Plot.Bottom - pixel) / Plot.Height * (YMax - YMin)
        End Function
    End Class

    ''' <summary>
    ''' An axis. Minimum, Maximum and Interval are NaN until set, and then come from the data:
    ''' the minimum is 0 (or the smallest value if below 0), the maximum is rounded up, and the
    ''' interval gives labels that do not crowd.
    ''' </summary>
    Public Class Axis
        Private ReadOnly _area As ChartArea
        Private ReadOnly _isX As Boolean
        Private _minimum As Double = Double.NaN
        Private _maximum As Double = Double.NaN
        Private _interval As Double = Double.NaN
        Private _title As String = ""

        Friend Sub New(area As ChartArea, isX As Boolean)
            _area = area
            _isX = isX
            MajorGrid = New Grid(area)
            ScaleView = New AxisScaleView()
        End Sub

        Public ReadOnly Property MajorGrid As Grid
        Public ReadOnly Property ScaleView As AxisScaleView

        Public Property Minimum As Double
            Get
                Return _minimum
            End Get
            Set(value As Double)
                _minimum = value
                _area.Changed()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _maximum
            End Get
            Set(value As Double)
                _maximum = value
                _area.Changed()
            End Set
        End Property

        ''' <summary>Distance between labelled ticks.</summary>
        Public Property Interval As Double
            Get
                Return _interval
            End Get
            Set(value As Double)
                _interval = value
                _area.Changed()
            End Set
        End Property

        ''' <summary>Title under the X axis (may hold several lines) or left of the Y axis.</summary>
        Public Property Title As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = If(value, "")
                _area.Changed()
            End Set
        End Property

        ''' <summary>Pixel (X from the chart's left, Y from its top) where this value is drawn.</summary>
        Public Function ValueToPixelPosition(axisValue As Double) As Double
            Dim layout As AreaLayout = _area.GetLayout()
            Return If(_isX, layout.XToPixel(axisValue), layout.YToPixel(axisValue))
        End Function

        ''' <summary>The value drawn at this pixel; the inverse of ValueToPixelPosition.</summary>
        Public Function PixelPositionToValue(position As Double) As Double
            Dim layout As AreaLayout = _area.GetLayout()
            Return If(_isX, layout.PixelToX(position), layout.PixelToY(position))
        End Function

        ''' <summary>The range shown: Minimum and Maximum, or from the chart's points when NaN.</summary>
        Friend Function Range() As (Min As Double, Max As Double)
            Dim low As Double = _minimum
            Dim high As Double = _maximum
            If Double.IsNaN(low) OrElse Double.IsNaN(high) Then
                Dim values As New List(Of Double)
                If _area.Owner IsNot Nothing Then
                    For Each s As Series In _area.Owner.Series
                        For Each p As DataPoint In s.Points
                            Dim v As Double = If(_isX, p.XValue, If(p.YValues.Length > 0, p.YValues(0), Double.NaN))
                            If Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v) Then values.Add(v)
                        Next
                    Next
                End If
                If values.Count = 0 Then values.AddRange({0.0, 10.0})
                If Double.IsNaN(low) Then low = Math.Min(0, values.Min())
                If Double.IsNaN(high) Then
                    high = values.Max()
                    Dim stepSize As Double = NiceStep((high - low) / 5)
                    If stepSize > 0 Then high = Math.Ceiling(high / stepSize) * stepSize
                End If
            End If
            If Not high > low Then high = low + 1
            Return (low, high)
        End Function

        ''' <summary>Tick values from low to high, at Interval or at a step giving at most about maxCount ticks.</summary>
        Friend Function Ticks(low As Double, high As Double, maxCount As Double) As List(Of Double)
            Dim stepSize As Double = If(_interval > 0, _interval, NiceStep((high - low) / Math.Max(1, maxCount)))
            Dim result As New List(Of Double)
            Dim first As Double = Math.Ceiling(low / stepSize - 0.000000001) * stepSize
            For k As Integer = 0 To 1000
                Dim v As Double = Math.Round(first + k * stepSize, 10)
                If v > high + stepSize * 0.000000001 Then Exit For
                result.Add(v)
            Next
            Return result
        End Function

        ''' <summary>1, 2 or 5 times a power of ten, at least rough.</summary>
        Private Shared Function NiceStep(rough As Double) As Double
            If Not rough > 0 OrElse Double.IsInfinity(rough) Then Return 1
            Dim power As Double = Math.Pow(10, Math.Floor(Math.Log10(rough)))
            Dim f As Double = rough / power
            Return power * If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10)))
        End Function

        Friend Shared Function Label(value As Double) As String
            Return value.ToString("0.####", CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>Grid lines at the ticks of an axis; LineDashStyle NotSet hides them.</summary>
    Public Class Grid
        Private ReadOnly _area As ChartArea
        Private _lineDashStyle As ChartDashStyle = ChartDashStyle.Solid

        Friend Sub New(area As ChartArea)
            _area = area
        End Sub

        Public Property LineDashStyle As ChartDashStyle
            Get
                Return _lineDashStyle
            End Get
            Set(value As ChartDashStyle)
                _lineDashStyle = value
                _area.Changed()
            End Set
        End Property
    End Class

    ''' <summary>The zoomed view of an axis. This chart does not zoom, so there is nothing to reset.</summary>
    Public Class AxisScaleView
        Friend Sub New()
        End Sub

        Public Sub ZoomReset()
        End Sub
    End Class

    ''' <summary>
    ''' A cursor line across the plot at Position (a value of its axis); NaN or a value outside
    ''' the axis range (the program uses -1) shows none. With IsUserEnabled a left mouse press on
    ''' the plot moves it there, rounded to a whole value. The selection members are kept only.
    ''' </summary>
    Public Class Cursor
        Private ReadOnly _area As ChartArea
        Private _position As Double = Double.NaN

        Friend Sub New(area As ChartArea)
            _area = area
        End Sub

        Public Property Position As Double
            Get
                Return _position
            End Get
            Set(value As Double)
                _position = value
                _area.Changed()
            End Set
        End Property

        Public Sub SetCursorPosition(newPosition As Double)
            Position = newPosition
        End Sub

        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property SelectionColor As Color = Color.LightGray
    End Class

End Namespace
