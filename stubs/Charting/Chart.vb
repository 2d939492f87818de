' A small stand-in for the framework's charting control, because Mono's copy of
' System.Windows.Forms.DataVisualization throws NotImplementedException at ChartAreas.Add.
' This file: the Chart control itself, which keeps its areas, series and legends, paints the
' first area (axes, ticks, titles, lines, cursors) and finds the point under the mouse.

Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        ''' <summary>How near (in pixels) to a line the mouse must be for HitTest to find it.</summary>
        Private Const HitDistance As Double = 5

        Private _borderlineColor As Color = Color.Empty
        Private _borderlineWidth As Integer = 1

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            ChartAreas = New NamedCollection(Of ChartArea)(Me)
            Series = New NamedCollection(Of Series)(Me)
            Legends = New NamedCollection(Of Legend)(Me)
        End Sub

        ''' <summary>The designer brackets the settings of a chart with these; nothing waits for them.</summary>
        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Only the first area is drawn; all series are drawn in it.</summary>
        Public ReadOnly Property ChartAreas As NamedCollection(Of ChartArea)
        Public ReadOnly Property Series As NamedCollection(Of Series)
        ''' <summary>Kept by name only; legends are not drawn.</summary>
        Public ReadOnly Property Legends As NamedCollection(Of Legend)

        ''' <summary>Colour of the frame round the control; no frame while Empty.</summary>
        Public Property BorderlineColor As Color
            Get
                Return _borderlineColor
            End Get
            Set(value As Color)
                _borderlineColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderlineWidth As Integer
            Get
                Return _borderlineWidth
            End Get
            Set(value As Integer)
                _borderlineWidth = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The point of a shown series nearest to (x, y) if a line or point of it passes within a
        ''' few pixels; for a hit on a line between two points, the nearer of the two. Otherwise
        ''' PointIndex -1 and Series Nothing.
        ''' </summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            If ChartAreas.Count = 0 Then Return New HitTestResult(Nothing, Nothing, -1)
            Dim area As ChartArea = ChartAreas(0)
            Dim layout As AreaLayout = area.GetLayout()
            Dim bestSeries As Series = Nothing
            Dim bestIndex As Integer = -1
            Dim bestDistance As Double = HitDistance
            Dim mouse As New PointF(x, y)

            For Each s As Series In Series
                If Not s.IsShown Then Continue For
                Dim pixels As PointF?() = PixelPoints(s, layout)
                For i As Integer = 0 To pixels.Length - 1
                    If Not pixels(i).HasValue Then Continue For
                    Dim p As PointF = pixels(i).Value
                    Dim d As Double = Distance(mouse, p, p)
                    If d <= bestDistance Then bestDistance = d : bestSeries = s : bestIndex = i
                    If i + 1 < pixels.Length AndAlso pixels(i + 1).HasValue Then
                        Dim q As PointF = pixels(i + 1).Value
                        d = Distance(mouse, p, q)
                        If d <= bestDistance Then
                            bestDistance = d : bestSeries = s
                            bestIndex = If(Distance(mouse, p, p) <= Distance(mouse, q, q), i, i + 1)
                        End If
                    End If
                Next
            Next

            Dim inPlot As Boolean = layout.Plot.Contains(x, y)
            Return New HitTestResult(If(bestSeries IsNot Nothing OrElse inPlot, area, Nothing), bestSeries, bestIndex)
        End Function

        ''' <summary>Pixel of each point of the series, or Nothing where a value is NaN.</summary>
        Private Shared Function PixelPoints(s As Series, layout As AreaLayout) As PointF?()
            Dim result(s.Points.Count - 1) As PointF?
            For i As Integer = 0 To s.Points.Count - 1
                Dim p As DataPoint = s.Points(i)
                Dim y As Double = If(p.YValues.Length > 0, p.YValues(0), Double.NaN)
                If Double.IsNaN(p.XValue) OrElse Double.IsNaN(y) Then Continue For
                result(i) = New PointF(CSng(layout.XToPixel(p.XValue)), CSng(layout.YToPixel(y)))
            Next
            Return result
        End Function

        ''' <summary>Distance from m to the segment a-b.</summary>
        Private Shared Function Distance(m As PointF, a As PointF, b As PointF) As Double
            Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y
            Dim lengthSquared As Double = dx * dx + dy * dy
            Dim t As Double = If(lengthSquared = 0, 0, ((m.X - a.X) * dx + (m.Y - a.Y) * dy) / lengthSquared)
            t = Math.Max(0, Math.Min(1, t))
            Dim ex As Double = a.X + t * dx - m.X, ey As Double = a.Y + t * dy - m.Y
            Return Math.Sqrt(ex * ex + ey * ey)
        End Function

        ''' <summary>A left press on the plot moves the user-enabled cursors there.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso ChartAreas.Count > 0 Then
                Dim area As ChartArea = ChartAreas(0)
                Dim layout As AreaLayout = area.GetLayout()
                If layout.Plot.Contains(e.Location) Then
                    If area.CursorX.IsUserEnabled Then area.CursorX.Position = Math.Round(layout.PixelToX(e.X))
                    If area.CursorY.IsUserEnabled Then area.CursorY.Position = Math.Round(layout.PixelToY(e.Y))
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            If ChartAreas.Count > 0 Then PaintArea(g, ChartAreas(0))
            If _borderlineWidth > 0 AndAlso Not _borderlineColor.IsEmpty Then
                ' The pen is centred on the rectangle, so half its width in keeps it all inside.
                Dim half As Single = _borderlineWidth / 2.0F
                Using pen As New Pen(_borderlineColor, _borderlineWidth)
                    g.DrawRectangle(pen, half, half, ClientSize.Width - _borderlineWidth, ClientSize.Height - _borderlineWidth)
                End Using
            End If
        End Sub

        Private Sub PaintArea(g As Graphics, area As ChartArea)
            Dim layout As AreaLayout = area.GetLayout()
            Dim plot As Rectangle = layout.Plot
            Dim tick As Integer = ChartArea.TickLength
            Dim lineHeight As Integer = Font.Height

            Using gridPen As New Pen(Color.LightGray), textBrush As New SolidBrush(ForeColor),
                  rightAligned As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center},
                  centred As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Near}

                ' Y axis: grid, ticks and labels.
                For Each v As Double In layout.YTicks
                    Dim py As Single = CSng(layout.YToPixel(v))
                    If area.AxisY.MajorGrid.LineDashStyle <> ChartDashStyle.NotSet Then g.DrawLine(gridPen, plot.Left, py, plot.Right, py)
                    g.DrawLine(Pens.Black, plot.Left - tick, py, plot.Left, py)
                    g.DrawString(Axis.Label(v), Font, textBrush, New RectangleF(0, py - lineHeight, plot.Left - tick - 1, 2 * lineHeight), rightAligned)
                Next
                ' X axis: grid, ticks and labels.
                For Each v As Double In layout.XTicks
                    Dim px As Single = CSng(layout.XToPixel(v))
                    If area.AxisX.MajorGrid.LineDashStyle <> ChartDashStyle.NotSet Then g.DrawLine(gridPen, px, plot.Top, px, plot.Bottom)
                    g.DrawLine(Pens.Black, px, plot.Bottom, px, plot.Bottom + tick)
                    g.DrawString(Axis.Label(v), Font, textBrush, New RectangleF(px - 100, plot.Bottom + tick, 200, lineHeight + 2), centred)
                Next
                g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)

                ' Titles: the X title under the labels, the Y title turned to read upwards.
                If area.AxisX.Title <> "" Then
                    Dim titleTop As Integer = plot.Bottom + tick + lineHeight + 4
                    Dim titleHeight As Integer = ChartArea.LineCount(area.AxisX.Title) * lineHeight + 4
                    g.DrawString(area.AxisX.Title, Font, textBrush, New RectangleF(plot.Left, titleTop, plot.Width, titleHeight), centred)
                End If
                If area.AxisY.Title <> "" Then
                    Dim state As GraphicsState = g.Save()
                    g.TranslateTransform(6 + Math.Max(0, _borderlineWidth), plot.Top + plot.Height / 2.0F)
                    g.RotateTransform(-90)
                    g.DrawString(area.AxisY.Title, Font, textBrush, New RectangleF(-plot.Height / 2.0F, 0, plot.Height, lineHeight + 2), centred)
                    g.Restore(state)
                End If
            End Using

            ' Lines and cursors, clipped to the plot.
            Dim saved As GraphicsState = g.Save()
            g.IntersectClip(New Rectangle(plot.Left, plot.Top, plot.Width + 1, plot.Height + 1))
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each s As Series In Series
                If Not s.IsShown Then Continue For
                Using pen As New Pen(s.Color, Math.Max(1, s.BorderWidth))
                    Dim run As New List(Of PointF)
                    For Each p As PointF? In PixelPoints(s, layout)
                        If p.HasValue Then run.Add(p.Value) : Continue For
                        If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                        run.Clear()
                    Next
                    If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                End Using
            Next
            g.SmoothingMode = SmoothingMode.None
            Dim cx As Double = area.CursorX.Position
            If cx >= layout.XMin AndAlso cx <= layout.XMax Then
                Dim px As Single = CSng(layout.XToPixel(cx))
                g.DrawLine(Pens.Red, px, plot.Top, px, plot.Bottom)
            End If
            Dim cy As Double = area.CursorY.Position
            If cy >= layout.YMin AndAlso cy <= layout.YMax Then
                Dim py As Single = CSng(layout.YToPixel(cy))
                g.DrawLine(Pens.Red, plot.Left, py, plot.Right, py)
            End If
            g.Restore(saved)
        End Sub
    End Class

End Namespace
