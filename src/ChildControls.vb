Module ChildControls
    ''' <summary>
    ''' Mono's DrawToBitmap draws a control without its children, so each child is drawn on its own
    ''' image and laid onto the control's image, back to front. A panel hidden for the capture
    ''' (Panel4, Panel3) is shown while its children are drawn, so that a child hidden on its own
    ''' (Label3, the cursor line) stays out of the image.
    ''' </summary>
    Sub drawtobitmap_with_children(ByVal ctrl As Control, ByVal bmp As Bitmap)
        ctrl.DrawToBitmap(bmp, ctrl.ClientRectangle)
        Dim hidden As Boolean = Not ctrl.Visible
        If hidden Then ctrl.Visible = True
        Dim g As Graphics = Graphics.FromImage(bmp)
        For i = ctrl.Controls.Count - 1 To 0 Step -1
            Dim child As Control = ctrl.Controls(i)
            If child.Visible And child.Width > 0 And child.Height > 0 Then
                Dim childbmp As New Bitmap(child.Width, child.Height)
                drawtobitmap_with_children(child, childbmp)
                g.DrawImage(childbmp, child.Left, child.Top, child.Width, child.Height)
                childbmp.Dispose()
            End If
        Next
        g.Dispose()
        If hidden Then ctrl.Visible = False
    End Sub
End Module
