''' <summary>
''' Group filter of the Possible Acceptors list. Form2 (Form2.GenotypingExport.vb) fills ListBox1
''' with the group names and disables itself while this window is open.
''' </summary>
Public Class Form11

    ''' <summary>
    ''' A click on a group keeps in Form2's list only the acceptors of that group (Form2.list4 holds
    ''' the whole list, which unchecking the filter puts back) and gives Form2 back.
    ''' </summary>
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        Form2.ListBox4.Items.Clear()
        For Each item In Form2.list4
            If Form2.genbankexp_hash(item) = ListBox1.SelectedItem.ToString Then
                Form2.ListBox4.Items.Add(item)
            End If
        Next
        Me.Visible = False
        Form2.Enabled = True
        Form2.ListBox4.SelectedIndex = 0
    End Sub

End Class
