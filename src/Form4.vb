''' <summary>
''' Groups-file prompt of the recombination mode. Form1.Button8_Click reads
''' SaveFileDialog1.FileName when calledfromform4 is True.
''' </summary>
Public Class Form4
    Public calledfromform4 As Boolean = False
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub
End Class
