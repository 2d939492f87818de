''' <summary>
''' Clustering results. Form8 fills ListBox1 (centroids, "label TAB group"), ListBox3 (clusters
''' with members of other groups, shown in Panel1), Label2 ("Centroids (x/y)") and the titles of
''' Chart1. Selecting a centroid lists its members in ListBox2 and its cluster number (Label4),
''' cluster size (Label6) and centroid size (Label7) in Panel3.
''' </summary>
Public Class Form13
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    End Sub
End Class
