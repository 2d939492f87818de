''' <summary>
''' Pipeline Analysis: recombination search, clustering of the database sequences, a second search
''' with the clustered sequences, and the results of both saved to the output folder. Panel1 lists
''' the stages. Label12 to Label15 are the marks of the query, database, groups file and output
''' folder rows (Form1 puts My.Resources.check into Label14).
''' </summary>
Public Class Form14
    Public autotrecs As Boolean = False
    Public called_from_auto As Boolean = False
    Public is_doing_autotrecs As Boolean = False
    Public has_done_autotrecs As Boolean = False
    Public general_recomb_seek As Boolean = False
    Public queryclustered As Boolean = False
    Public dbclustered As Boolean = False
    Public for_label14 As String
    ''' <summary>
    ''' Called by Form8 when a clustering run of the pipeline has ended.
    ''' </summary>
    Public Sub clustering_finished()
    End Sub
    ''' <summary>
    ''' Called by Form1 when the first search (all database sequences) has ended.
    ''' </summary>
    Public Sub general_trecs_finished()
    End Sub
    ''' <summary>
    ''' Called by Form1 when the search with the clustered sequences has ended.
    ''' </summary>
    Public Sub clustering_trecs_finished()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
    End Sub
End Class
