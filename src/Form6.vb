''' <summary>
''' Plot window of the Similarity Plot Analysis. Form7 draws into Chart1 (SplitContainer1.Panel1)
''' and puts the legend labels into SplitContainer1.Panel2.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' Joined by Form7 to the "Save Image" button that it adds to this window.
    ''' </summary>
    Public Sub svbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
