''' <summary>
''' Mono's Control.DrawToBitmap paints the control alone and none of the controls inside it
''' (Windows paints those as well), so a plot window or an annotation panel drawn to a bitmap came
''' out empty. Called after DrawToBitmap, draw_child_controls paints the visible child controls
''' over the bitmap as they show on screen: back to front, each inside its parent's client area.
''' </summary>
Module ChildControls
    Sub draw_child_controls(ByVal parent As Control, ByVal bitmap As Bitmap)
        ' Where the parent's client area starts in the bitmap (after a window's frame or a border).
        Dim client As Point = parent.PointToScreen(Point.Empty)
        Dim outer As Point = parent.Location
        If parent.Parent IsNot Nothing Then outer = parent.Parent.PointToScreen(parent.Location)
        draw_children(parent, bitmap, New Point(client.X - outer.X, client.Y - outer.Y))
    End Sub

    Private Sub draw_children(ByVal parent As Control, ByVal bitmap As Bitmap, ByVal origin As Point)
        Dim g As Graphics = Graphics.FromImage(bitmap)
        g.SetClip(New Rectangle(origin, parent.ClientSize))
        ' Controls(0) is in front, so the loop runs from the back.
        For i As Integer = parent.Controls.Count - 1 To 0 Step -1
            Dim c As Control = parent.Controls(i)
            If c.Visible And c.Width > 0 And c.Height > 0 Then
                Dim childbmp As New Bitmap(c.Width, c.Height)
                c.DrawToBitmap(childbmp, New Rectangle(0, 0, c.Width, c.Height))
                Dim client As Point = c.PointToScreen(Point.Empty)
                Dim outer As Point = parent.PointToScreen(c.Location)
                draw_children(c, childbmp, New Point(client.X - outer.X, client.Y - outer.Y))
                g.DrawImage(childbmp, origin.X + c.Left, origin.Y + c.Top)
                childbmp.Dispose()
            End If
        Next
        g.Dispose()
    End Sub
End Module
