''' <summary>
''' Plot window of the Similarity Plot Analysis. Form7 draws into Chart1 (SplitContainer1.Panel1)
''' and puts the legend labels into SplitContainer1.Panel2.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' Joined by Form7 to the "Save Image" button that it adds to this window. Saves the window as
    ''' a PNG image, without the cursor lines and without the button itself.
    ''' </summary>
    Public Sub svbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Chart1.ChartAreas(0).CursorX.SetCursorPosition(-1)
        Chart1.ChartAreas(0).CursorY.SetCursorPosition(-1)
        sender.Visible = False
        Dim bitmap As New Bitmap(Me.Width, Me.Height)
        drawtobitmap_with_children(Me, bitmap)
        sender.Visible = True
        SaveFileDialog1.FileName = Me.Text
        SaveFileDialog1.DefaultExt = "png"
        SaveFileDialog1.Filter = "Png files (*.png)|*.png|All files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
        End If
        Beep()
    End Sub
End Class
