Imports System.IO

''' <summary>
''' Pipeline Analysis: recombination search, clustering of the query and database sequences, a
''' second search with the clustered database sequences, and the results of both saved to the
''' output folder. Panel1 lists the stages. Label12 to Label15 are the marks of the query,
''' database, groups file and output folder rows (Form1 puts My.Resources.check into Label14).
''' The files go through the main menu's own buttons in the recombination mode, and each search
''' runs in Form1 with its default parameters.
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
    Private results_before As String
    Private results_after As String

    ''' <summary>
    ''' Called by Form8 when a clustering run of the pipeline has ended: the query file is
    ''' clustered first, then the database file, whose centroids become the database of the second
    ''' search.
    ''' </summary>
    Public Sub clustering_finished()
        If dbclustered = False Then
            BeginInvoke(New MethodInvoker(AddressOf cluster))
        Else
            stage_done(Label9)
            stage_reached(Label10)
            general_recomb_seek = False
            Form8.Label22.Text = Path.Combine(Directory.GetCurrentDirectory(), "db_centroids_oneline")
            BeginInvoke(New MethodInvoker(AddressOf search))
        End If
    End Sub
    ''' <summary>
    ''' Called by Form1 when the first search (all database sequences) has ended.
    ''' </summary>
    Public Sub general_trecs_finished()
        stage_done(Label7)
        stage_reached(Label8)
        results_before = Path.Combine(Label5.Text, "results_before_clustering.txt")
        BeginInvoke(New MethodInvoker(AddressOf save_before_and_cluster))
    End Sub
    ''' <summary>
    ''' Called by Form1 when the search with the clustered sequences has ended.
    ''' </summary>
    Public Sub clustering_trecs_finished()
        stage_done(Label10)
        stage_reached(Label11)
        results_after = Path.Combine(Label5.Text, "results_after_clustering.txt")
        BeginInvoke(New MethodInvoker(AddressOf save_after))
    End Sub

    Private Sub search()
        Form8.RadioButton1.Checked = True
        Form8.Button7_Click(Nothing, Nothing)
        Form1.Panel3_Click(Nothing, Nothing)
    End Sub
    Private Sub cluster()
        Form8.TextBox1.Text = "99"
        Form8.Button1_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The search's final_results goes through Form1's own loader into its grid, which savedgv
    ''' writes as a results file.
    ''' </summary>
    Private Sub save_results(ByVal resultsfile As String)
        Form1.load_results_sub("final_results")
        Form1.savedgv(resultsfile, Form1.DataGridView1)
    End Sub
    Private Sub save_before_and_cluster()
        save_results(results_before)
        stage_done(Label8)
        stage_reached(Label9)
        Form8.queryclustered1 = False
        Form8.dbclustered1 = False
        cluster()
    End Sub
    Private Sub save_after()
        save_results(results_after)
        stage_done(Label11)
        autotrecs = False
        is_doing_autotrecs = False
        has_done_autotrecs = True
        Button6.Enabled = True
        Button7.Enabled = True
    End Sub
    Private Sub stage_reached(ByVal stage As Label)
        stage.ForeColor = Color.DarkOrange
    End Sub
    Private Sub stage_done(ByVal stage As Label)
        stage.ForeColor = Color.Green
    End Sub

    ''' <summary>
    ''' START is enabled once the three files and the output folder are given.
    ''' </summary>
    Private Sub check_start() Handles Me.Activated, Me.MouseMove
        Label4.Text = Form8.Label23.Text
        Button5.Enabled = Not is_doing_autotrecs And Label2.Text <> "-" And Label3.Text <> "-" And Label4.Text <> "-" And for_label14 = "ok" And Label5.Text <> "-"
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form8.RadioButton1.Checked = True
        Form8.Button4_Click(Nothing, Nothing)
        Label2.Text = Form8.Label21.Text
        If Label2.Text <> "-" Then Label12.Image = My.Resources.check
        check_start()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form8.RadioButton1.Checked = True
        Form8.Button5_Click(Nothing, Nothing)
        Label3.Text = Form8.Label22.Text
        If Label3.Text <> "-" Then Label13.Image = My.Resources.check
        check_start()
    End Sub
    ''' <summary>
    ''' The main menu's groups button opens Form4 in the recombination mode; Form1.Button8_Click
    ''' marks Label14 and for_label14 when the file loads.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form8.RadioButton1.Checked = True
        for_label14 = Nothing
        called_from_auto = True
        Form8.Button8_Click(Nothing, Nothing)
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Label5.Text = FolderBrowserDialog1.SelectedPath
            Label15.Image = My.Resources.check
        End If
        check_start()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button5.Enabled = False
        For Each stage As Control In Panel1.Controls
            If TypeOf stage Is Label And Not stage Is Label6 Then stage.ForeColor = Color.Black
        Next
        autotrecs = True
        is_doing_autotrecs = True
        general_recomb_seek = True
        Button6.Enabled = False
        Button7.Enabled = False
        stage_reached(Label7)
        search()
    End Sub
    ''' <summary>
    ''' Each results file is shown with the database file it was searched against, so that its
    ''' IDs are found in the loaded files.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        show_results(Label3.Text, results_before)
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        show_results(Path.Combine(Directory.GetCurrentDirectory(), "db_centroids_oneline"), results_after)
    End Sub
    Private Sub show_results(ByVal databasefile As String, ByVal resultsfile As String)
        Form1.databasefilename = databasefile
        Form1.open_databasefile()
        Form1.load_results_sub(resultsfile)
    End Sub
End Class
