' A small stand-in for the framework's charting control, because Mono's copy of
' System.Windows.Forms.DataVisualization throws NotImplementedException at ChartAreas.Add.
' This file: the named elements (Series, Legend) and their collections, the data points and
' DataBind, HitTestResult and the two enums the program uses.

Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Globalization
Imports System.Linq

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    ''' <summary>Dash style of a grid; NotSet means the grid is not drawn.</summary>
    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum

    ''' <summary>A chart area, series or legend: something with a name that belongs to a chart.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""

        ''' <summary>The chart whose collection holds this element, or Nothing.</summary>
        Friend Property Owner As Chart

        ''' <summary>Called when the element is put at position index of its chart's collection.</summary>
        Friend Overridable Sub OnAdded(index As Integer)
        End Sub

        ''' <summary>Asks the owning chart to paint again.</summary>
        Friend Sub Changed()
            Owner?.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' The ChartAreas, Series and Legends collections: indexed by position or by name.
    ''' </summary>
    Public Class NamedCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)

        Private ReadOnly _owner As Chart

        Friend Sub New(owner As Chart)
            _owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element is named '" & name & "'.", NameOf(name))
            End Get
        End Property

        ''' <summary>Makes a new element with this name, adds it and returns it.</summary>
        Public Overloads Function Add(name As String) As T
            Dim element As New T()
            element.Name = name
            Add(element)
            Return element
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            item.OnAdded(index)
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            Me(index).Owner = Nothing
            MyBase.SetItem(index, item)
            item.Owner = _owner
            item.OnAdded(index)
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each element As T In Me
                element.Owner = Nothing
            Next
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    ''' <summary>A legend. It is kept by name only; this chart does not draw legends.</summary>
    Public Class Legend
        Inherits ChartNamedElement
    End Class

    ''' <summary>One line of the chart: its points, colour and width.</summary>
    Public Class Series
        Inherits ChartNamedElement

        ' Distinct colours given to series that have none when they are added.
        Private Shared ReadOnly Palette As Color() = {
            Color.RoyalBlue, Color.OrangeRed, Color.ForestGreen, Color.DarkOrchid, Color.Goldenrod,
            Color.Teal, Color.Crimson, Color.SaddleBrown, Color.DeepPink, Color.SteelBlue,
            Color.OliveDrab, Color.SlateGray}

        Private _color As Color = Color.Empty
        Private _borderWidth As Integer = 1

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public ReadOnly Property Points As DataPointCollection

        ''' <summary>Colour of the line; Color.Transparent hides it (and it is then not hit).</summary>
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Changed()
            End Set
        End Property

        ''' <summary>Width of the line in pixels.</summary>
        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(value As Integer)
                _borderWidth = value
                Changed()
            End Set
        End Property

        ''' <summary>Name of the legend the series belongs to (kept only).</summary>
        Public Property Legend As String = ""

        Public Property LegendText As String = ""

        ''' <summary>Every series is drawn as a line.</summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line

        Friend Overrides Sub OnAdded(index As Integer)
            If _color.IsEmpty Then _color = Palette(index Mod Palette.Length)
        End Sub

        ''' <summary>True when the series has a visible colour and points to draw.</summary>
        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _color.A > 0 AndAlso Points.Count > 0
            End Get
        End Property
    End Class

    ''' <summary>A data point: one X value and one or more Y values (the first is drawn).</summary>
    Public Class DataPoint
        Public Sub New(xValue As Double, yValues As Double())
            Me.XValue = xValue
            Me.YValues = yValues
        End Sub

        Public ReadOnly Property XValue As Double
        Public ReadOnly Property YValues As Double()
    End Class

    ''' <summary>The points of a series, in the order they were bound.</summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        ''' <summary>
        ''' Replaces the points with one point per item of dataSource (a DataView's rows, or any
        ''' objects with these properties). xField names the X column; yFields names the Y column,
        ''' or several separated by commas. Values are copied now, so the source may be changed
        ''' afterwards. Empty cells (DBNull) become NaN, which breaks the line. otherFields is
        ''' not used.
        ''' </summary>
        Public Sub DataBind(dataSource As IEnumerable, xField As String, yFields As String, otherFields As String)
            If dataSource Is Nothing Then Throw New ArgumentNullException(NameOf(dataSource))
            Dim yNames As String() = yFields.Split(","c).Select(Function(n) n.Trim()).ToArray()
            Clear()
            For Each item As Object In dataSource
                Dim x As Double = If(String.IsNullOrEmpty(xField), Count, ReadField(item, xField))
                Dim ys As Double() = yNames.Select(Function(n) ReadField(item, n)).ToArray()
                Add(New DataPoint(x, ys))
            Next
            _series.Changed()
        End Sub

        Private Shared Function ReadField(item As Object, field As String) As Double
            Dim value As Object
            If TypeOf item Is DataRowView Then
                value = DirectCast(item, DataRowView)(field)
            ElseIf TypeOf item Is DataRow Then
                value = DirectCast(item, DataRow)(field)
            Else
                Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(field, True)
                If prop Is Nothing Then Throw New ArgumentException("The data has no field '" & field & "'.")
                value = prop.GetValue(item)
            End If
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Double.NaN
            Return Convert.ToDouble(value, CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>What Chart.HitTest found: a point of a series, or PointIndex -1 and Series Nothing.</summary>
    Public Class HitTestResult
        Friend Sub New(area As ChartArea, series As Series, pointIndex As Integer)
            Me.ChartArea = area
            Me.Series = series
            Me.PointIndex = pointIndex
        End Sub

        ''' <summary>The area hit, or Nothing when outside its plot and no point was hit.</summary>
        Public ReadOnly Property ChartArea As ChartArea
        Public ReadOnly Property Series As Series
        Public ReadOnly Property PointIndex As Integer
    End Class

End Namespace
