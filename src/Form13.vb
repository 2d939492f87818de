Imports System.IO

''' <summary>
''' Clustering results. Form8 fills ListBox1 (centroids, "label TAB group"), ListBox3 (clusters
''' with members of other groups, shown in Panel1), Label2 ("Centroids (x/y)") and the titles of
''' Chart1. Selecting a centroid lists its members in ListBox2 and its cluster number (Label4),
''' cluster size (Label6) and centroid size (Label7) in Panel3.
''' </summary>
Public Class Form13
    ' What Form8 showed before the centroids were put in its place, given back on uncheck.
    Private query_before As String = "-"
    Private database_before As String = "-"
    ''' <summary>
    ''' The centroid first, then the labels that Form8 read from the H records of its cluster
    ''' (clustering_results_members holds them as "TAB label TAB label...").
    ''' </summary>
    Private Function cluster_members(ByVal centroid As String) As ArrayList
        Dim members As New ArrayList
        members.Add(centroid)
        If Form8.clustering_results_members.ContainsKey(centroid) Then
            For Each member As String In CStr(Form8.clustering_results_members(centroid)).Split(vbTab)
                If member <> "" Then members.Add(member)
            Next
        End If
        Return members
    End Function
    ''' <summary>
    ''' Fills ListBox2 at once: Form8.check_for_invalid_clusters reads it right after it sets
    ''' the selection. The chart holds one point per member, the centroid being 100%.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Return
        Dim centroid As String = ListBox1.SelectedItem.ToString.Substring(0, ListBox1.SelectedItem.ToString.IndexOf(vbTab))
        Dim member_perc As New DataTable
        member_perc.Columns.Add("Member", GetType(Integer))
        member_perc.Columns.Add("Identity", GetType(Double))
        ListBox2.Items.Clear()
        For Each member As String In cluster_members(centroid)
            ListBox2.Items.Add(member & vbTab & Form1.genbankexp_hash(member))
            If member = centroid Then
                member_perc.Rows.Add(1, 100)
            Else
                ' Val reads the dot of "87.2" whatever the culture.
                member_perc.Rows.Add(member_perc.Rows.Count + 1, Val(Form8.clustering_results_member_perc(member)))
            End If
        Next
        Label4.Text = Form8.clustering_results_cluster_no(centroid)
        Label6.Text = Form8.clustering_results_cluster_size(centroid)
        Label7.Text = Form8.clustering_results_cent_size(centroid)
        Chart1.Series.Clear()
        Chart1.Series.Add("Series1")
        With Chart1.ChartAreas(0)
            .AxisY.Minimum = 0
            .AxisY.Maximum = 100
            .AxisX.Interval = 1
        End With
        With Chart1.Series(0)
            .Points.DataBind(member_perc.DefaultView, "Member", "Identity", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 2
        End With
    End Sub
    ''' <summary>
    ''' One fasta file per cluster, named after its number, with the query sequences of the
    ''' cluster.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        For Each item As Object In ListBox1.Items
            Dim centroid As String = item.ToString.Substring(0, item.ToString.IndexOf(vbTab))
            Dim sw As New StreamWriter(FolderBrowserDialog1.SelectedPath & "\Cluster_" & Form8.clustering_results_cluster_no(centroid) & ".fasta", False)
            For Each member As String In cluster_members(centroid)
                sw.WriteLine(">" & member)
                sw.WriteLine(Form1.Seqhash(member))
            Next
            sw.Close()
        Next
        MsgBox(ListBox1.Items.Count & " fasta files have been saved.", MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' An evolutionary groups file: each sequence ID, TAB, the number of its cluster.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        Dim sw As New StreamWriter(SaveFileDialog1.FileName, False)
        For Each item As Object In ListBox1.Items
            Dim centroid As String = item.ToString.Substring(0, item.ToString.IndexOf(vbTab))
            For Each member As String In cluster_members(centroid)
                sw.WriteLine(member & vbTab & Form8.clustering_results_cluster_no(centroid))
            Next
        Next
        sw.Close()
        MsgBox("The annotation file has been saved.", MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' The centroids file that Form8 wrote (one line per sequence) becomes the query file of the
    ''' main menu. The query flag is already set there: clustering runs only with a query file.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            query_before = Form8.Label21.Text
            Form8.Label21.Text = Path.Combine(Directory.GetCurrentDirectory(), "centroids_oneline")
        Else
            Form8.Label21.Text = query_before
        End If
        Form8.ToolTip1.SetToolTip(Form8.Label21, Form8.Label21.Text)
        Form8.PictureBox3.Visible = (Form8.Label21.Text <> "-")
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            database_before = Form8.Label22.Text
            Form8.Label22.Text = Path.Combine(Directory.GetCurrentDirectory(), "centroids_oneline")
        Else
            Form8.Label22.Text = database_before
        End If
        Form8.ToolTip1.SetToolTip(Form8.Label22, Form8.Label22.Text)
        Form8.databasefile = (Form8.Label22.Text <> "-")
        Form8.PictureBox4.Visible = Form8.databasefile
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
