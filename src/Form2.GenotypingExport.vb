' Turns donor coverage reports into per-group genotype percentages, and exports query lists,
' results tables, FASTA files and a chart image. genotyping reads interval text from Panel1's
' controls and merges overlapping intervals per group in ListBox7. It gathers the merged intervals
' in ListBox6, sums their lengths in fromstoshash and ranks the resulting percentages in ListBox8.
' The SaveFileDialog3 FileOk handler writes ListBox8's first line for each ListBox4 query.
' genbankexp_hash and Form1's Seqhash and dbhash supply group names and sequences, and Option
' Compare Text makes = and <> on strings in this file case-insensitive.
Option Compare Text
Imports System.IO
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Text
Imports System.Threading.Thread
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    'the genotyping results text file chosen in SaveFileDialog3
    Private mergedfilepath As String

    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Collects merged intervals as "group start end" lines during genotyping; repeats are dropped
    ''' and the list is sorted before lengths are summed.
    ''' </summary>
    Friend WithEvents ListBox6 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Scratch list for one group's "start end" intervals while genotyping merges them; it is
    ''' cleared again for every group.
    ''' </summary>
    Friend WithEvents ListBox7 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Holds the "percent% group" lines that genotyping builds, highest percentage first; the
    ''' FileOk handler reads only its first item.
    ''' </summary>
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Its FileOk handler, not Button5, writes the genotyping results file.
    ''' </summary>
    Friend WithEvents SaveFileDialog3 As System.Windows.Forms.SaveFileDialog


    ''' <summary>
    ''' Asks for a sequence ID and, when genbankexp_hash has that key, adds it to CheckedListBox1 as
    ''' an already checked "id - group" line. The key comparison is case-insensitive under Option
    ''' Compare Text, and the added line uses the key as stored.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button6.Click

        Dim added_sequence_id As String
        added_sequence_id = InputBox("Enter the ID of a sequence included in the query or database file", "Add sequence", "", 100, 100)

        ' The duplicate check uses String.Contains on "id - ", which ignores Option Compare Text
        ' and so is case-sensitive; e.g. "AB12" matches the line "AB12 - G1".
        For e3 As Integer = 0 To CheckedListBox1.Items.Count - 1
            If CheckedListBox1.Items.Item(e3).ToString.Contains((added_sequence_id + " - ")) Then
                ' A cancelled InputBox returns an empty string, which equals Nothing here; then "
                ' - " alone can match any line, so the method leaves without a message.
                If added_sequence_id = Nothing Then
                    Exit Sub
                End If
                MsgBox("A sequence with id " & added_sequence_id & " is already in list.", MsgBoxStyle.Information)
                Exit Sub
            End If
        Next


        Dim found As Boolean = False
        For Each key In genbankexp_hash.Keys
            If added_sequence_id = key Then
                CheckedListBox1.Items.Add((key) & " - " & genbankexp_hash(key))
                CheckedListBox1.SetItemChecked(CheckedListBox1.Items.Count - 1, True)
                found = True
                Exit For
            End If
        Next
        ' An empty ID that matched no line also leaves silently here, after the key search found
        ' nothing.
        If added_sequence_id = "" Then Exit Sub
        If found = False Then
            MsgBox("Sequence not found.")
            added_sequence_id = ""
        Else
            added_sequence_id = ""
        End If

    End Sub

    ''' <summary>
    ''' MouseLeave and MouseMove swap between the add0 and add1 images to give the button a hover
    ''' look.
    ''' </summary>
    Private Sub Button6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Button6.MouseLeave
        Me.Button6.BackgroundImage = My.Resources.add0
    End Sub

    Private Sub Button6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Button6.MouseMove
        Me.Button6.BackgroundImage = My.Resources.add1
    End Sub


    ''' <summary>
    ''' Saves Form1's DataGridView1 as text through Form1.savedgv, reusing Form1's SaveFileDialog1;
    ''' cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button7.Click
        Dim directory = System.IO.Directory.GetCurrentDirectory()

        Form1.SaveFileDialog1.Title = "Results file name"
        Form1.SaveFileDialog1.DefaultExt = "txt"
        Form1.SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"
        If Form1.SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim outfile = Form1.SaveFileDialog1.FileName

        If outfile <> Nothing Then
            Call Form1.savedgv(outfile, Form1.DataGridView1)
        End If


    End Sub

    ''' <summary>
    ''' Checking the box stores ListBox4's items in list4, fills Form11's list with each distinct
    ''' group of those items and disables this form while Form11 is shown; unchecking puts the
    ''' stored items back. The unchecked branch expects list4 to hold the items saved on checking,
    ''' since it then selects index 0 of the refilled list.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked = False Then
            ListBox4.Items.Clear()
            For e3 As Integer = 0 To list4.Count - 1
                ListBox4.Items.Add(list4(e3))
            Next
            ' list4 is emptied after restoring, so the next check starts a fresh copy.
            list4.Clear()
            ListBox4.SelectedIndex = 0
        Else
            Form11.Visible = True
            Me.Enabled = False
            Form11.ListBox1.Items.Clear()
            For e3 As Integer = 0 To ListBox4.Items.Count - 1
                ' Groups, not IDs, are listed, and the Contains test keeps each group once even
                ' when several queries share it.
                If Not Form11.ListBox1.Items.Contains(genbankexp_hash(ListBox4.Items(e3))) Then
                    Form11.ListBox1.Items.Add(genbankexp_hash(ListBox4.Items(e3)))
                End If
                list4.Add(ListBox4.Items(e3).ToString())
            Next
            Form11.ListBox1.SelectedIndex = 0
            Form11.ListBox1.Sorted = True

        End If
    End Sub


    ''' <summary>
    ''' Writes one ASCII text file per ListBox4 entry, each holding the entry's name followed by
    ''' every CheckedListBox1 line, checked or not; an existing file of the same name is
    ''' overwritten.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListBox4.Select()
        ' The fixed folder is made when it is missing, and characters invalid in file names become
        ' "_", so each query's file is written inside it.
        Directory.CreateDirectory("C:\files\")
        For e3 As Integer = 0 To ListBox4.Items.Count - 1
            ' Items are read through SelectedItem, so both lists are left with their last item
            ' selected.
            ListBox4.SelectedIndex = e3
            Dim outStream As New StreamWriter("C:\files\" & String.Join("_", ListBox4.SelectedItem.ToString().Split(Path.GetInvalidFileNameChars())) + ".txt", False, Encoding.ASCII)
            outStream.WriteLine(ListBox4.SelectedItem.ToString())
            For e4 As Integer = 0 To CheckedListBox1.Items.Count - 1
                CheckedListBox1.SelectedIndex = e4
                outStream.WriteLine(CheckedListBox1.SelectedItem.ToString())
            Next
            outStream.Close()
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds a legend of colored squares and names in Panel11 from Panel3's labels, renders
    ''' chart and legend side by side into PictureBox3, then offers SaveFileDialog1 for a PNG.
    ''' Panel3 and Panel11 are enlarged only while they are drawn and are then set back to fixed
    ''' sizes.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button23.Click
        ' Removing controls while enumerating can skip some, so passes repeat until Panel11 is
        ' empty; this ends only when every control there has "piclabel" in its name, as the legend
        ' controls made below do.
        Do
            For Each Control As Windows.Forms.Control In Me.Panel11.Controls
                If Control.Name.Contains("piclabel") Then
                    Me.Panel11.Controls.Remove(Control)
                    Control.Dispose()
                End If
            Next
        Loop While Me.Panel11.Controls.Count > 0
        Dim rowoffset As Integer
        rowoffset = 0
        Dim newlabel3 As Label
        newlabel3 = Nothing
        For Each Control3 As Windows.Forms.Control In Me.Panel3.Controls
            ' Each Panel3 control with text becomes one legend row: a 20x20 bordered square in its
            ' back color with its text at left 50. Rows are 25 pixels apart, so the third square
            ' sits at top 70.
            If Control3.Name <> "newlabel3" And Control3.Text <> Nothing Then
                Dim labelbox3 As New Label
                Dim labelname3 As New Label
                labelbox3.Name = "piclabel" & rowoffset
                labelname3.Name = "piclabeltext" & rowoffset
                labelbox3.BackColor = Control3.BackColor
                labelname3.BackColor = Color.Transparent
                labelbox3.AutoSize = False
                labelname3.AutoSize = True
                labelname3.Text = Control3.Text
                labelbox3.Width = 20
                labelbox3.Height = 20
                labelbox3.Top = rowoffset + 20
                labelname3.Top = rowoffset + 23
                labelbox3.Left = 10
                labelname3.Left = 50
                labelbox3.BorderStyle = BorderStyle.FixedSingle
                Me.Panel11.Controls.Add(labelbox3)
                Me.Panel11.Controls.Add(labelname3)
                rowoffset = rowoffset + 25
            Else
                newlabel3 = Control3
                newlabel3.Visible = False
            End If
        Next

        ' The right and bottom edges of Panel3's children give the full chart size, which can
        ' exceed the panel's visible area.
        Dim max_right As Integer = 0
        Dim max_bottom = 0
        For Each Control4 As Control In Panel3.Controls
            If Control4.Right > max_right Then
                max_right = Control4.Right
            End If
            If Control4.Bottom > max_bottom Then
                max_bottom = Control4.Bottom
            End If
        Next

        Dim legend_right As Integer = 0
        Dim legend_bottom = 0
        Me.Panel11.BackColor = Color.White
        For Each Control4 As Control In Panel11.Controls
            If Control4.Right > legend_right Then
                legend_right = Control4.Right
            End If
            If Control4.Bottom > legend_bottom Then
                legend_bottom = Control4.Bottom
            End If
        Next

        ' The larger of the chart and legend heights becomes the common height, so both images
        ' line up.
        Dim bottom_pos As Integer
        If max_bottom > legend_bottom = True Then
            bottom_pos = max_bottom
        Else
            bottom_pos = legend_bottom
        End If


        Me.Panel3.Visible = False

        ' Width + (max_right - Width) equals max_right; e.g. a 1000-wide panel with a child ending
        ' at 1350 becomes 1350 wide.
        Me.Panel3.Width = Me.Panel3.Width + (max_right - Me.Panel3.Width)
        Me.Panel3.Height = Me.Panel3.Height + (bottom_pos - Me.Panel3.Height)

        Dim newBitmap As New Bitmap(Me.Panel3.Width, Me.Panel3.Height)
        drawtobitmap_with_children(Me.Panel3, newBitmap)
        PictureBox2.BackgroundImage = newBitmap
        Me.PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize

        Me.PictureBox2.Left = 0
        Me.PictureBox2.Top = 0
        Me.PictureBox2.Width = Me.Panel3.Width
        Me.PictureBox2.Height = Me.Panel3.Height
        ' After drawing, Panel3 goes back to 1000 by 354 for on-screen use.
        Me.Panel3.Height = 354
        Me.Panel3.Width = 1000
        Me.Panel3.Visible = True
        Me.Panel3.Visible = True

        ' The legend takes its widest child as its width but the shared height.
        Me.Panel11.Width = Me.Panel11.Width + (legend_right - Me.Panel11.Width)
        Me.Panel11.Height = bottom_pos
        Dim legendBitmap As New Bitmap(Me.Panel11.Width, Me.Panel11.Height)
        drawtobitmap_with_children(Me.Panel11, legendBitmap)
        PictureBox1.BackgroundImage = legendBitmap
        Me.PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize

        Me.PictureBox1.Width = Me.Panel11.Width
        Me.PictureBox1.Height = Me.Panel11.Height


        ' Panel11 goes back to 272 by 113 once its image is taken.
        Me.Panel11.Height = 113
        Me.Panel11.Width = 272

        Me.Panel11.Visible = True
        ' The legend image is placed directly right of the chart image, with the same top and
        ' height, before Panel5 is drawn as one image.
        Me.PictureBox1.Left = PictureBox2.Right
        Me.PictureBox1.Top = PictureBox2.Top

        Me.PictureBox1.Height = PictureBox2.Height


        ' Panel5's width is the two widths added; e.g. 1350 and 180 give 1530.
        Me.Panel5.Width = PictureBox1.Width + PictureBox2.Width
        Me.Panel5.Height = PictureBox1.Height
        Dim combinedBitmap As New Bitmap(Me.Panel5.Width, Me.Panel5.Height)
        drawtobitmap_with_children(Me.Panel5, combinedBitmap)

        PictureBox3.Image = combinedBitmap
        PictureBox3.Size = Panel5.Size

        SaveFileDialog1.FileName = "Results"
        SaveFileDialog1.DefaultExt = "png"
        SaveFileDialog1.Filter = "Png files (*.png)|*.png|All files (*.*)|*.*"

        ' This method only shows the dialog; it writes no file itself and does not read the
        ' returned result.
        SaveFileDialog1.ShowDialog()

        ' newlabel3 stays Nothing unless Panel3 has a control named "newlabel3" or one with empty
        ' text; then nothing was hidden.
        If newlabel3 IsNot Nothing Then newlabel3.Visible = True
    End Sub

    ''' <summary>
    ''' Computes how much of the length of the query selected in ListBox4 each group's donor
    ''' intervals cover. Intervals read from Panel1 control texts are merged per group and summed.
    ''' The sums are divided by the query's sequence length from Form1.Seqhash and listed in
    ''' ListBox8 as whole percentages, highest first. fromstoshash is reused: first it maps each
    ''' group to "start end," text, later to its summed covered length.
    ''' </summary>
    Private Sub genotyping()
        ListBox6.Items.Clear()
        ListBox7.Items.Clear()

        Dim merged As Object
        Dim scorelist = New List(Of String)
        fromstoshash.Clear()
        'First handle of the results
        For Each Control As Object In Me.Panel1.Controls
            ' Group 1 becomes the key and groups 2 and 3 the interval ends; each hit appends
            ' "start end," to that key's entry, and a missing entry starts as Nothing, which +
            ' treats as empty text.
            Dim generegex = New Regex("Possible donor: \S+ - (\S+) Coverage: (\S+) - (\S+)")

            Dim genematch = generegex.Match(Control.text)

            If genematch.Success Then
                Dim genenum = genematch.Groups(1).ToString()
                Dim posx = CDbl(genematch.Groups(2).ToString())
                Dim posy = CDbl(genematch.Groups(3).ToString())
                scorelist.Add(posx & " " & posy)
                fromstoshash(genenum) += posx & " " & posy & ","
            End If
        Next
        Dim x3 As Integer
        Dim x4 As Integer
        Dim x1 As Double
        Dim y1 As Double
        Dim x2 As Double
        Dim y2 As Double
        For Each key In fromstoshash.Keys
            ' Every entry ends with a comma, so Split leaves an empty last item; an inner scan
            ' stops at it and it is never reported.
            Dim array4() As String = fromstoshash(key).ToString().Split(",")
            ListBox7.Items.Clear()
            For x3 = 0 To array4.Count - 1
                ListBox7.Items.Add(array4(x3))
            Next
' After each merge the scan restarts from the first interval via k2 on the shortened list, so
' intervals already reported can be added to ListBox6 again; Distinct removes these repeats later.
' Example: "10 50" and "40 90" merge into "10 90", then the restart reports "G 10 90".
k2:
            merged = False
            For y3 = 0 To ListBox7.Items.Count - 1
                Dim generegex = New Regex("(\S+) (\S+)")
                Dim genematch = generegex.Match(ListBox7.Items(y3))
                If genematch.Success Then
                    x1 = CDbl(genematch.Groups(1).ToString())
                    y1 = CDbl(genematch.Groups(2).ToString())
                End If
                For y4 = y3 + 1 To ListBox7.Items.Count - 1
                    Dim genematch1 = generegex.Match(ListBox7.Items(y4))
                    If genematch1.Success Then
                        x2 = CDbl(genematch1.Groups(1).ToString())
                        y2 = CDbl(genematch1.Groups(2).ToString())
                    End If
                    If ListBox7.Items(y4) = Nothing Then
                        Exit For
                    ElseIf x1 <= x2 And x2 <= y1 And y2 >= y1 Then
                        merged = True
                        y1 = y2
                        x4 = y4
                        Exit For
                    ElseIf x1 <= x2 And y2 <= y1 Then
                        merged = True
                        x4 = y4
                        Exit For
                    ElseIf y1 = x2 Then
                        merged = True
                        y1 = y2
                        x4 = y4
                        Exit For
                    ElseIf x1 >= x2 And y2 >= x1 Then
                        merged = True
                        x1 = x2
                        If y2 > y1 Then y1 = y2
                        x4 = y4
                        Exit For
                    ElseIf x1 = y2 Then
                        merged = True
                        x1 = x2
                        x4 = y4
                        Exit For
                    End If
                Next
                ' The merged interval replaces the current item and the partner at index x4 is
                ' removed, so the list shrinks by one per merge and the restarts come to an end.
                If merged = True Then
                    ListBox7.Items(y3) = x1 & " " & y1
                    ListBox7.Items.RemoveAt(x4)
                    GoTo k2
                Else
                    ' An interval with no partner left is reported as "group start end".
                    If ListBox7.Items(y3) <> Nothing Then
                        ListBox6.Items.Add(key & " " & ListBox7.Items(y3))
                    End If
                End If
            Next
        Next
        ' ListBox6 is copied out, refilled with distinct items and sorted as text.
        Dim b() As Object
        ReDim b(ListBox6.Items.Count - 1)
        ListBox6.Items.CopyTo(b, 0)
        ListBox6.Items.Clear()

        ListBox6.Items.AddRange(b.Distinct().ToArray())
        ListBox6.Sorted = True

        ' Sums interval lengths per group; e.g. "G 10 90" and "G 200 260" give 80 + 60 = 140.
        fromstoshash.Clear()
        For Each item As Object In ListBox6.Items
            Dim regexObj = New Regex("(\S+) (\S+) (\S+)")
            Dim matchResults = regexObj.Match(item.ToString)
            If matchResults.Success Then
                Dim matched_1 = matchResults.Groups(1).ToString()
                Dim matched_2 = CDbl(matchResults.Groups(2).ToString())
                Dim matched_3 = CDbl(matchResults.Groups(3).ToString())
                fromstoshash(matched_1) = CDbl(fromstoshash(matched_1) + (matched_3 - matched_2))
            End If
        Next

        coverage_percent_hash.Clear()
        ListBox8.Items.Clear()
        Dim list3 As New List(Of Integer)
        percentage_hash.Clear()
        For Each key1 In fromstoshash.Keys
            ' Coverage is the summed length over the selected query's sequence length, times 100;
            ' e.g. 140 over 560 gives 25. CInt then rounds to a whole percent, with halves going
            ' to the even number, so 26.5 becomes 26.
            coverage_percent_hash(key1) = (CDbl(fromstoshash(key1)) / CDbl(Form1.Seqhash(ListBox4.SelectedItem.ToString).length) * 100)
            Dim percentage_as_string = coverage_percent_hash(key1).ToString()
            list3.Add(CInt(percentage_as_string))
            ' Keyed by the rounded percentage, so the sorted list3 values can be turned back into
            ' "26% G" lines; groups of the same percentage share the key's list.
            If percentage_hash(CInt(percentage_as_string)) Is Nothing Then percentage_hash(CInt(percentage_as_string)) = New List(Of String)
            percentage_hash(CInt(percentage_as_string)).Add("% " & key1)
        Next
        ' The ascending sort with Distinct lists each percentage once, with all its groups under
        ' it; e.g. "5% A" comes before "25% G".
        list3.Sort()
        ListBox8.Sorted = False
        For Each percentage In list3.Distinct()
            For Each group_line In percentage_hash(percentage)
                ListBox8.Items.Add(percentage.ToString & group_line)
            Next
        Next
        ' originalcount holds the original count, because the loop below appends copies of the items in
        ' reverse order after the originals.
        Dim originalcount = ListBox8.Items.Count()
        Dim y As Integer
        For y = ListBox8.Items.Count() - 1 To 0 Step -1
            ListBox8.Items(y) = ListBox8.Items(y).ToString
            ListBox8.Items.Add(ListBox8.Items(y))
        Next
        ' With nothing selected, SelectedItem is Nothing and CInt gives 0, so each pass removes
        ' the first item; after originalcount passes only the reversed copies remain, e.g. [5% A,
        ' 25% G] ends as [25% G, 5% A].
        For y = 0 To originalcount - 1
            ListBox8.Items.RemoveAt(CInt(ListBox8.SelectedItem))
        Next

    End Sub

    ''' <summary>
    ''' Only sets up and opens SaveFileDialog3; the file is written by its FileOk handler.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button5.Click
        SaveFileDialog3.Title = "Save genotyping results"
        SaveFileDialog3.FileName = "query_evolutionary_groups"
        SaveFileDialog3.DefaultExt = "txt"
        SaveFileDialog3.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog3.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes one line per ListBox4 query: the query, a tab, and group 2 of genotyping_regex
    ''' matched on ListBox8's first line, which genotyping orders highest percentage first. A query
    ''' whose first line does not match is left out. The file is created before the path check and
    ''' replaced each time.
    ''' </summary>
    Private Sub SaveFileDialog3_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles SaveFileDialog3.FileOk
        mergedfilepath = Nothing
        mergedfilepath = SaveFileDialog3.FileName
        Dim outStream3 As New StreamWriter(mergedfilepath, False, Encoding.ASCII)
        If mergedfilepath <> Nothing Then
            For i3 = 0 To ListBox4.Items.Count - 1
                ' Each query is selected before ListBox8 is read, so ListBox4's selection ends on
                ' the last query.
                ListBox4.SelectedIndex = i3
                Dim n3 = genotyping_regex.Match(ListBox8.Items(0).ToString())
                If n3.Success() Then
                    Dim v3 = n3.Groups(2).ToString()
                    outStream3.WriteLine(ListBox4.SelectedItem.ToString() & vbTab & v3)
                End If
            Next
        End If
        outStream3.Close()
    End Sub

    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)


    End Sub

    ''' <summary>
    ''' Exports one FASTA file per query into a chosen folder: the query record (_Q), its major
    ''' donor (_MD) when Form1.major_donor_hash has one, then each other donor (_D). Pairs come from
    ''' the keys of hash matched by genotyping_regex, with group 1 as the query and group 2 as the
    ''' donor. In taxonomy mode each header also carries the genbankexp_hash group, e.g.
    ''' "&gt;id_group_D".
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button14.Click
        Dim taxonomy_mode As Boolean
        taxonomy_mode = False
        If MsgBox("Whould you like to include the evolutionary group of each sequence?", MsgBoxStyle.YesNo, "T-RECS") = MsgBoxResult.No Then
            taxonomy_mode = False
        Else
            taxonomy_mode = True
        End If

        Dim sequence_id As String = Nothing
        Dim displayname_q As String
        Dim displayname_d As String
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        FolderBrowserDialog1.SelectedPath = 0
        FolderBrowserDialog1.Description = "Select path to export the files"


        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then


            For Each key In hash.Keys
                Dim keymatch = genotyping_regex.Match(key)
                If keymatch.Success() Then
                    displayname_q = keymatch.Groups(1).ToString()
                    displayname_d = keymatch.Groups(2).ToString()
                    Dim exportpath As String
                    exportpath = FolderBrowserDialog1.SelectedPath
                    Dim major_donor As String = Nothing
                    Dim found_mj As Boolean = False
                    major_donor = Form1.major_donor_hash(displayname_q)
                    ' The major donor is written once as _MD when the file is created, so its own
                    ' pair is skipped to avoid a second _D record.
                    If major_donor = displayname_d Then
                        Continue For
                    End If

                    Dim displayname_q0 As String = Nothing
                    displayname_q0 = displayname_q.Replace("\", "_")
                    ' Characters matched by the invalid-name class become "_", and FileInfo.Name
                    ' keeps only the text after the last remaining path separator as the file
                    ' name.
                    Dim filenametocheckq As New IO.FileInfo(System.Text.RegularExpressions.Regex.Replace(displayname_q, String.Format("[{0}]", New String(System.IO.Path.GetInvalidFileNameChars())), "_"))
                    displayname_q0 = filenametocheckq.Name

                    ' An existing file gets only the donor appended; because both branches open in
                    ' append mode, a file left by an earlier export to the same folder is extended
                    ' rather than replaced.
                    If My.Computer.FileSystem.FileExists(exportpath + "\" + displayname_q0 & ".fasta") Then
                        Dim outStream4 As New StreamWriter(exportpath + "\" + displayname_q0 & ".fasta", True, Encoding.ASCII)
                        If taxonomy_mode = False Then
                            ' vbNewLine puts the header and the sequence on separate lines.
                            outStream4.WriteLine(">" + displayname_d + "_D" + vbNewLine & Form1.dbhash(displayname_d))
                        Else
                            outStream4.WriteLine(">" + displayname_d + "_" + genbankexp_hash(displayname_d).ToString + "_D" + vbNewLine & Form1.dbhash(displayname_d))
                        End If


                        outStream4.Close()
                    Else
                        ' The first pair for a query creates the file and writes the query and
                        ' major donor records ahead of the donor.
                        Dim outStream4 As New StreamWriter(exportpath + "\" + displayname_q0 & ".fasta", True, Encoding.ASCII)
                        If taxonomy_mode = False Then
                            outStream4.WriteLine(">" + displayname_q + "_Q" + vbNewLine & Form1.Seqhash(displayname_q))
                            If major_donor <> Nothing Then
                                outStream4.WriteLine(">" + major_donor + "_MD" + vbNewLine & Form1.dbhash(major_donor))
                            End If
                            outStream4.WriteLine(">" + displayname_d + "_D" + vbNewLine & Form1.dbhash(displayname_d))
                        Else
                            outStream4.WriteLine(">" + displayname_q + "_" & genbankexp_hash(displayname_q) & "_Q" & vbNewLine & Form1.Seqhash(displayname_q))
                            If major_donor <> Nothing Then
                                outStream4.WriteLine(">" + major_donor + "_" + genbankexp_hash(major_donor).ToString + "_MD" + vbNewLine & Form1.dbhash(major_donor))
                            End If
                            outStream4.WriteLine(">" + displayname_d + "_" + genbankexp_hash(displayname_d).ToString + "_D" + vbNewLine & Form1.dbhash(displayname_d))
                        End If
                        outStream4.Close()
                    End If

                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Selects the first ListBox4 item that begins with the typed text; StartsWith ignores Option
    ''' Compare Text, so case must match, and empty text selects the first item.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        For Each item In ListBox4.Items
            If item.ToString.StartsWith(TextBox2.Text) Then
                ListBox4.SelectedItem = item
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The third tab hides Panel13; any other tab shows it only when Panel1 is visible and
    ''' Form1.themode is 0, and otherwise leaves it as it was.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 2 Then
            Panel13.Visible = False
        ElseIf Panel1.Visible = True And Form1.themode = 0 Then
            Panel13.Visible = True
        End If
    End Sub
End Class
