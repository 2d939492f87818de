Imports System.IO

''' <summary>
''' Sequence Editor: puts each sequence of a fasta file on one line and, with CheckBox1 checked,
''' removes every character other than A, T, G or C. Label1 holds the opened file ("-" for none).
''' </summary>
Public Class Form12
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Label1.Text = OpenFileDialog1.FileName
            edit_sequences()
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        edit_sequences()
    End Sub
    ''' <summary>
    ''' Reads the file of Label1 again and shows it edited in TextBox1: the header lines as they
    ''' are, the lines of each sequence joined into one, blank lines left out. The filter is
    ''' case-sensitive, so lowercase letters are removed too. Example: "ACTAG----TACGWNWCAT" and
    ''' "CATCGTGTNN-N" become "ACTAGTACGCATCATCGTGT".
    ''' </summary>
    Private Sub edit_sequences()
        If Label1.Text = "-" Then Return
        ' One item per output line: a header, then the sequence lines that follow it joined.
        Dim edited As New ArrayList
        Dim sr As New StreamReader(Label1.Text)
        Dim tmp_line As String
        Do
            tmp_line = sr.ReadLine
            If tmp_line Is Nothing Then Exit Do
            tmp_line = tmp_line.Trim
            If tmp_line = "" Then Continue Do
            If tmp_line.StartsWith(">") Then
                edited.Add(tmp_line)
                edited.Add("")
            Else
                If CheckBox1.Checked = True Then tmp_line = System.Text.RegularExpressions.Regex.Replace(tmp_line, "[^ATGC]", "")
                If edited.Count = 0 Then edited.Add("")
                edited(edited.Count - 1) &= tmp_line
            End If
        Loop
        sr.Close()
        TextBox1.Text = String.Join(vbCrLf, edited.ToArray)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Label1.Text = "-" Then
            MsgBox("Please open a fasta file first.", MsgBoxStyle.Exclamation)
            Return
        End If
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sw As New StreamWriter(SaveFileDialog1.FileName, False)
            For Each tmp_line As String In TextBox1.Lines
                sw.WriteLine(tmp_line)
            Next
            sw.Close()
            MsgBox("The edited file has been saved.", MsgBoxStyle.Information)
        End If
    End Sub
End Class
