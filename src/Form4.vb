''' <summary>
''' Groups-file prompt of the recombination mode. Form1.Button8_Click reads
''' SaveFileDialog1.FileName when calledfromform4 is True.
''' </summary>
Public Class Form4
    Public calledfromform4 As Boolean = False
    ''' <summary>
    ''' Form1.Button8_Click loads the chosen file, reports it and hides this form when it loads.
    ''' Its labels are then copied to the main menu, as Form8.Button8_Click does in genotyping
    ''' mode: "-" there means the file was refused.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            calledfromform4 = True
            Form1.Button8_Click(Nothing, Nothing)
            ' Cleared at once, so Form1's own groups button opens its own dialog again.
            calledfromform4 = False
            Form8.Label23.Text = Form1.Label23.Text
            If Form8.Label23.Text <> "-" Then
                Form8.ToolTip1.SetToolTip(Form8.Label23, Form8.Label23.Text)
                Form8.genbankexp = True
                Form8.PictureBox7.Visible = True
            End If
        End If
    End Sub
End Class
