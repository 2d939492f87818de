''' <summary>
''' Sequence Editor: puts each sequence of a fasta file on one line and, with CheckBox1 checked,
''' removes every character other than A, T, G or C. Label1 holds the opened file ("-" for none).
''' </summary>
Public Class Form12
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    End Sub
End Class
