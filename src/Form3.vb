''' <summary>
''' Option box of the similarity plot: how many more sequences of the query's group to add, and
''' the line colour of the same-group sequences (Label4.BackColor).
''' </summary>
Public Class Form3
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ColorDialog1.Color = Label4.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Label4.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Form2's plot legend (Form2.PlotLegend.vb) also calls this directly, with Nothing, when there
    ''' are no more sequences to add.
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Visible = False
        Form2.simplotter(NumericUpDown1.Value)
    End Sub
End Class
