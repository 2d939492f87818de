' Adds a filtering step to the plot form. Turning CheckBox4 on reads BLAST settings from Form1 and
' writes the reference sequence and each donor segment shown in Panel1 to FASTA files. It then
' runs makeblastdb and blastn and keeps only the segments that score highest or that overlap no
' other segment. Panel1 is cleared, its labels are filtered against the kept segments, and the
' survivors are packed into rows whose texts fill CheckedListBox1, which same_remover_for_simplot
' then deduplicates. The form also offers a find-next search over one DataGridView1 column, driven
' by the shared somethingfoundat and datagridviewcolumn fields, and a routine that drops blank
' grid rows before flagging any empty cell. Option Compare Text makes every = and <> string test
' here case-insensitive, including the control-name checks, while String.Contains stays
' case-sensitive.
Option Compare Text
Option Explicit On


Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scratch list used by same_remover_for_simplot to collect unique keys; that method empties it
    ''' at its start and at its end.
    ''' </summary>
    Friend WithEvents ListBox5 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Checking CheckBox4 runs the whole filtering pipeline; unchecking it only clears Panel1's
    ''' labels and reloads TextBox1. Both paths end by rebuilding CheckedListBox1 from the labels
    ''' left in Panel1 and deduplicating it.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' Scrolling back to the origin first keeps the Top values read and assigned below in
        ' unscrolled panel coordinates.
        Panel1.AutoScrollPosition = New Point(0, 0)
        If CheckBox4.Checked Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        Panel3.Visible = False
        DataGridView1.Visible = False
        Panel1.Visible = True
        If CheckBox4.Checked = False Then
            CheckBox111.Checked = False
        End If
        colorcount = 0
        If CheckBox4.Checked = True Then
            ' Comparing Text to Nothing is true for an empty box, so any empty setting stops the
            ' handler before any file is written, with CheckBox4 and CheckBox2 already left
            ' checked.
            If Form1.TextBox2.Text = Nothing Then
                MsgBox("Please enter a value for Step size")
                Exit Sub
            Else
                Form1.wstep = Form1.TextBox2.Text
            End If
            If Form1.TextBox3.Text = Nothing Then
                MsgBox("Please enter an e-value")
                Exit Sub
            Else
                Form1.evalue = Form1.TextBox3.Text
            End If
            Dim evaluenumber As Double
            ' Only the e-value is checked for being numeric. It is parsed with the invariant
            ' culture, so a value such as 1e-5 or 0.001 passes whatever the system's decimal
            ' separator; the other settings go into the command line as typed.
            If Not Double.TryParse(Form1.evalue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, evaluenumber) Then
                MsgBox("Please enter a valid e-value")
                Exit Sub
            End If
            If Form1.TextBox4.Text = Nothing Then
                MsgBox("Please enter a value for Gap Open")
                Exit Sub
            Else
                Form1.gap_open = Form1.TextBox4.Text
            End If
            If Form1.TextBox5.Text = Nothing Then
                MsgBox("Please enter a value for Gap Extend")
                Exit Sub
            Else
                Form1.gap_extend = Form1.TextBox5.Text
            End If
            If Form1.TextBox6.Text = Nothing Then
                MsgBox("Please enter a value for Penalty")
                Exit Sub
            Else
                Form1.penalty = Form1.TextBox6.Text
            End If
            If Form1.TextBox7.Text = Nothing Then
                MsgBox("Please enter a value for Reward")
                Exit Sub
            Else
                Form1.reward = Form1.TextBox7.Text
            End If
            If Form1.TextBox8.Text = Nothing Then
                MsgBox("Please enter a value for Word size")
                Exit Sub
            Else
                Form1.word_size = Form1.TextBox8.Text
            End If

            Dim acc As String = Nothing
            Dim seq As String = Nothing
            Dim filteringarray As New List(Of String)
            Dim querysequencearray As New List(Of String)
            filteringarray.Clear()
            querysequencearray.Clear()
            ' Label0 holds the reference entry. Its accession, taken from plot_id1, selects the
            ' one sequence in Form1.Seqhash that becomes the BLAST database; if no Label0 matches,
            ' acc and seq stay Nothing.
            For i = 0 To Panel1.Controls.Count - 1
                If Panel1.Controls(i).Name = "Label0" Then
                    Dim matc As System.Text.RegularExpressions.Match = plot_id1.Match(Panel1.Controls(i).Text)
                    If matc.Success Then
                        acc = matc.Groups(1).ToString
                        seq = Form1.Seqhash(acc)
                        Exit For
                    End If
                End If
            Next
            Dim m As Control
            ' Every other label except Label3 is treated as a donor segment. plot_id gives its
            ' accession, from_to gives its start and end, and the slice of Form1.dbhash for that
            ' range becomes one query.
            For i = 0 To Panel1.Controls.Count - 1
                m = Panel1.Controls(i)
                If m.Name <> "Label0" And m.Name <> "Label3" Then

                    Dim matching_string As String = m.Text.Replace("Possible donor: ", "")
                    Dim matc As System.Text.RegularExpressions.Match = plot_id.Match(matching_string)
                    If matc.Success Then
                        Dim accession_name As String = matc.Groups(1).ToString
                        Dim mate As System.Text.RegularExpressions.Match = from_to.Match(matching_string)
                        If mate.Success Then

                            Dim startpoint As Integer = mate.Groups(1).ToString
                            Dim endpoint As Integer = mate.Groups(2).ToString

                            ' The header 'accession---start-->end' names each query record so hits
                            ' can be traced back to a segment; filteringarray and
                            ' querysequencearray stay index-aligned for the writing loop below.
                            filteringarray.Add(accession_name & "---" & startpoint & "-->" & endpoint)

                            Dim characterlength As Integer = endpoint - startpoint

                            Dim sequence As String = Form1.dbhash(accession_name)
                            ' The length is end minus start, trimmed at the sequence end. For
                            ' start 100 and end 400 on a 350-character sequence, 100 + 300 > 350,
                            ' so Substring(100, 250) is taken.
                            If startpoint + characterlength > sequence.Length Then
                                sequence = sequence.Substring(startpoint, sequence.Length - startpoint)
                            Else
                                sequence = sequence.Substring(startpoint, characterlength)
                            End If

                            querysequencearray.Add(sequence)

                        End If
                    End If
                End If
            Next

            ' Both files are overwritten in the working directory as ASCII text, and the database
            ' file holds a single FASTA record: the reference.
            Dim makeindex As New System.IO.StreamWriter("smart_filtering_db", False, System.Text.Encoding.ASCII)
            makeindex.WriteLine(">" & acc)
            makeindex.WriteLine(seq)
            makeindex.Close()

            Dim makequery As New System.IO.StreamWriter("query_for_filtering", False, System.Text.Encoding.ASCII)
            For i = 0 To filteringarray.Count - 1
                makequery.WriteLine(">" & filteringarray(i))
                makequery.WriteLine(querysequencearray(i))
            Next
            makequery.Close()

            Dim db As String = "smart_filtering_db"
            ' makeblastdb builds a nucleotide database named data from that file. blastn searches
            ' every segment against it and writes tabular format 6 output to plotresults through
            ' the '>' in the command text; bitscore is the eighth listed column.
            Dim com1 As String = "makeblastdb -dbtype nucl -in " & Chr(34) & db & Chr(34) & " -out data"
            'here the smart_filtering_db should contain only the selected sequence (like CP1537)
            Dim com2 As String = "blastn -query query_for_filtering -db data -evalue " & Form1.evalue & " -word_size " & Form1.word_size & " -gapopen " & Form1.gap_open & " -gapextend " & Form1.gap_extend & " -penalty " & Form1.penalty & " -reward " & Form1.reward & " -outfmt " & Chr(34) & "6 qseqid sseqid evalue qstart qend sstart send bitscore qlen slen pident ppos" & Chr(34) & "> plotresults"

            ' The database has to exist before blastn searches it, so the two commands are issued
            ' in this order.
            Form1.RunCommandCom(com1, "", False, True)
            Form1.RunCommandCom(com2, "", False, True)

            ' An empty result file stops the handler here, before any label in Panel1 is moved or
            ' removed.
            If System.IO.File.ReadAllLines("plotresults").Length = 0 Then
                MsgBox("Something went wrong", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim plotreader As New System.IO.StreamReader("plotresults")
            Dim st As String

            ' bitscorehash maps each hit key to the best bit score found across all of that key's
            ' lines.
            bitscorehash.Clear()

            Do
                st = plotreader.ReadLine
                If st <> Nothing Then
                    ' Spaces are stripped before matching. Because a String compared with Nothing
                    ' also equals an empty string, a blank line ends the loop just as end of file
                    ' does.
                    st = st.Replace(" ", Nothing)
                    Dim bitmatch As System.Text.RegularExpressions.Match = accession_and_bitscore_from_blastresults.Match(st)
                    If bitmatch.Success Then

                        Dim hit_accession As String = bitmatch.Groups(1).ToString
                        Dim bitscore As String = bitmatch.Groups(2).ToString

                        ' Each segment keeps its highest score (Val reads the dot whatever the culture).
                        If Val(bitscore) > Val(bitscorehash(hit_accession)) Then bitscorehash(hit_accession) = bitscore


                    End If

                End If
            Loop Until st = Nothing
            plotreader.Close()

            Dim validornot As Boolean = True
            ' Keeps only the keys whose score no other key beats, so ties all survive. With scores
            ' 50, 80 and 80, both 80 keys are added to filteredarray and the 50 key is not.
            For Each key1 In bitscorehash.Keys
                For Each key2 In bitscorehash.Keys
                    If (key1 <> key2) And (Val(bitscorehash(key1)) < Val(bitscorehash(key2))) Then
                        validornot = False
                    End If
                Next
                If validornot = True Then 'idiotic but efficent
                    filteredarray.Add(key1)
                Else
                    validornot = True
                End If
            Next key1

            ' All segment labels are moved onto the lowest row (the largest Top), so the overlap
            ' test below compares horizontal extents only.
            Dim neccessary_distance As Integer = 0
            For i = 0 To Panel1.Controls.Count - 1
                If Panel1.Controls(i).Top > neccessary_distance Then
                    neccessary_distance = Panel1.Controls(i).Top
                End If
            Next
            For Each Ctrl As Control In Panel1.Controls
                If Ctrl.Name <> "Label0" And Ctrl.Name <> "Label3" Then
                    Ctrl.Top = neccessary_distance
                End If
            Next

            ' A segment that intersects no other segment on that shared row covers a stretch no
            ' other segment covers, so it is also added to filteredarray, whatever its score.
            Dim overlaps As Boolean = False
            For Each m In Panel1.Controls
                If m.Name <> "Label0" And m.Name <> "Label3" Then
                    For Each n As Label In Panel1.Controls
                        If n.Name <> "Label0" And n.Name <> "Label3" Then
                            If n.Name <> "Label3" And n.Name <> m.Name Then
                                If m.Bounds.IntersectsWith(n.Bounds) Then
                                    overlaps = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
                If overlaps = False Then
                    Dim matching_string As String = m.Text.Replace("Possible donor: ", "")
                    Dim mati As System.Text.RegularExpressions.Match = plot_id.Match(matching_string)
                    Dim mate As System.Text.RegularExpressions.Match = from_to.Match(matching_string)
                    If mati.Success Then
                        If mate.Success Then
                            Dim startpoint As Integer = mate.Groups(1).ToString
                            Dim endpoint As Integer = mate.Groups(2).ToString
                            Dim acc_name As String = mati.Groups(1).ToString
                            filteredarray.Add(acc_name & "---" & startpoint & "-->" & endpoint)
                        End If
                    End If
                Else
                    overlaps = False
                End If
            Next

            colorcount = 0
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ' Removing controls while enumerating Panel1.Controls can skip some, so the sweep
            ' repeats until one control is left. The loop relies on every control other than
            ' Label3 having 'Label' in its name.
            Do
                For Each Ctrl As Control In Panel1.Controls
                    If Ctrl.Name <> "Label3" Then
                        If Ctrl.Name.Contains("Label") = True Then
                            Panel1.Controls.Remove(Ctrl)
                            Ctrl.Dispose()
                        End If
                    End If
                Next
            Loop Until Panel1.Controls.Count = 1
            ' The loops below read Panel1's labels again, so they act on whatever controls are
            ' present after TextBox1 is assigned; ListBox4 needs a selected item here.
            TextBox1.Text = ListBox4.SelectedItem.ToString

            Dim startfromcolor As Integer
            Dim endfromcolor As Integer
            Dim spans As Boolean = False

            Dim listofwhiteonregister As New List(Of Control)

            Dim color_name As String = Nothing
            ' A label survives only if its text contains both the name and the exact 'Coverage:
            ' start - end' of some filteredarray entry parsed by datagrid_regex. The other labels
            ' are collected first and removed after the loop, so the indices used inside it do not
            ' shift.
            For i = 0 To Panel1.Controls.Count - 1
                Dim current As Control = Panel1.Controls(i)
                If current.Name <> "Label0" And current.Name <> "Label3" Then
                    spans = False
                    For k = 0 To filteredarray.Count - 1
                        Dim matc As System.Text.RegularExpressions.Match = datagrid_regex.Match(filteredarray(k))
                        If matc.Success Then
                            color_name = matc.Groups(1).ToString
                            startfromcolor = matc.Groups(2).ToString
                            endfromcolor = matc.Groups(3).ToString
                        End If
                        If current.Text.Contains(color_name) = True And current.Text.Contains("Coverage: " & startfromcolor & " - " & endfromcolor) = True Then
                            spans = True
                        End If

                    Next
                    If spans = False Then
                        listofwhiteonregister.Add(current)
                    Else
                        spans = False
                    End If
                End If
            Next

            For k = 0 To listofwhiteonregister.Count - 1
                Panel1.Controls.Remove(listofwhiteonregister(k))
                listofwhiteonregister(k).Dispose()
            Next

            ' Repacks the survivors into rows 30 pixels apart, starting at Top 40, and keeps
            ' labels that shared a Top on one row. For original Tops 100, 100 and 160, the first
            ' label takes 40 because accer is still 0, the second stays at 40 because its Top
            ' equals accer, and the third moves to 70.
            Dim from_f As Integer = 40
            Dim accer As Integer = 0
            For i = 0 To Panel1.Controls.Count - 1
                If Panel1.Controls(i).Name <> "Label3" And Panel1.Controls(i).Name <> "Label0" Then
                    Dim something_inside As Boolean = False
                    'filter
                    For Each Ctrl4 In Panel1.Controls
                        ' The scan includes the control itself, so for any label of nonzero size
                        ' something_inside ends up True.
                        If Ctrl4.Bounds.IntersectsWith(Panel1.Controls(i).Bounds) Then
                            something_inside = True
                            Exit For
                        End If
                    Next
                    If accer = Panel1.Controls(i).Top And something_inside = False Then
                        from_f = from_f - 30
                        colorcount -= 1
                        accer = Panel1.Controls(i).Top
                        Panel1.Controls(i).Top = from_f

                    ElseIf accer <> Panel1.Controls(i).Top And accer <> Nothing Then
                        from_f = from_f + 30
                        accer = Panel1.Controls(i).Top
                        Panel1.Controls(i).Top = from_f
                    Else
                        accer = Panel1.Controls(i).Top
                        Panel1.Controls(i).Top = from_f
                    End If
                End If
            Next

            ' Each surviving label's text, without the 'Possible donor: ' prefix, becomes one
            ' checked item.
            CheckedListBox1.Items.Clear()
            For Each Ctrl As Control In Panel1.Controls
                If Ctrl.Name <> "Label0" And Ctrl.Name <> "Label3" Then
                    Dim afterconv As String = Ctrl.Text.Replace("Possible donor: ", "")
                    CheckedListBox1.Items.Add(afterconv)
                End If
            Next
            For i = 0 To CheckedListBox1.Items.Count - 1
                CheckedListBox1.SetItemChecked(i, True)
            Next
        Else
            ' Unchecking only clears the segment labels and reloads TextBox1, using the same sweep
            ' and the same naming precondition as above.
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            Do
                For Each Ctrl As Control In Panel1.Controls
                    If Ctrl.Name <> "Label3" Then
                        If Ctrl.Name.Contains("Label") = True Then
                            Panel1.Controls.Remove(Ctrl)
                            Ctrl.Dispose()
                        End If
                    End If
                Next
            Loop Until Panel1.Controls.Count = 1
            TextBox1.Text = ListBox4.SelectedItem.ToString
        End If

        ' Runs for both branches, so after filtering the list is simply recreated from the same
        ' labels.
        CheckedListBox1.Items.Clear()
        For Each Ctrl As Control In Panel1.Controls
            If Ctrl.Name <> "Label0" And Ctrl.Name <> "Label3" Then
                Dim afterconv As String = Ctrl.Text.Replace("Possible donor: ", "")
                CheckedListBox1.Items.Add(afterconv)
            End If
        Next
        For i = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, True)
        Next
        Me.Focus()
        ' add_best_same runs only when mode is 0, while same_remover_for_simplot always runs last.
        If mode = 0 Then
            add_best_same() 'only when createing similarity plot
        End If
        same_remover_for_simplot()
    End Sub
    ''' <summary>
    ''' Reduces CheckedListBox1 to one checked item per distinct 'group1 - group2' key from
    ''' checkedlistbox1_names, in first-seen order; items the regex does not match are dropped.
    ''' Items.Contains compares with Equals, so duplicates are matched case-sensitively despite
    ''' Option Compare Text.
    ''' </summary>
    Private Sub same_remover_for_simplot()
        ListBox5.Items.Clear()
        For i = 0 To CheckedListBox1.Items.Count - 1
            Dim matc As System.Text.RegularExpressions.Match = checkedlistbox1_names.Match(CheckedListBox1.Items(i).ToString)
            If matc.Success Then
                Dim key As String = matc.Groups(1).ToString & " - " & matc.Groups(2).ToString
                If ListBox5.Items.Contains(key) = False Then
                    ListBox5.Items.Add(key)
                End If
            End If
        Next
        CheckedListBox1.Items.Clear()
        For i = 0 To ListBox5.Items.Count - 1
            CheckedListBox1.Items.Add(ListBox5.Items(i))
            CheckedListBox1.SetItemChecked(CheckedListBox1.Items.Count - 1, True)
        Next
        ListBox5.Items.Clear()
    End Sub
    ''' <summary>
    ''' Clears the hint that the mouse-move handler below writes into Label20.
    ''' </summary>
    Private Sub CheckBox3_MouseLeave1(ByVal sender As Object, ByVal e As System.EventArgs)
        Label20.Text = ""
    End Sub
    Private Sub CheckBox3_MouseMove1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Label20.Text = "When checked, gaps inside the multiple sequence alignment file will be ignored for the similarity plot calculation. When unchecked, they count as mismatches"
    End Sub
    ''' <summary>
    ''' Choosing a new column restarts the Button10 search from the top; a somethingfoundat of -1
    ''' means nothing has been found yet.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        somethingfoundat = -1
        datagridviewcolumn = ComboBox3.SelectedIndex 'zero based
    End Sub
    ''' <summary>
    ''' Each click searches the chosen column for cells containing TextBox3's text, starting at the
    ''' row after the last match, and wraps once to the top when it reaches the end. With matches in
    ''' rows 2 and 5, clicks select 2, then 5, then 2 again; with no match at all, the message is
    ''' shown.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If DataGridView1.Rows.Count > 1 Then
            Do
                DataGridView1.ClearSelection()
                ' The last row is left out of the search, which is why the grid needs more than
                ' one row before searching.
                For i = somethingfoundat + 1 To DataGridView1.Rows.Count - 2
                    If DataGridView1.Item(datagridviewcolumn, i).Value <> Nothing And DataGridView1.Item(datagridviewcolumn, i).Value <> "" Then
                        If DataGridView1.Item(datagridviewcolumn, i).Value.contains(TextBox3.Text) Then
                            DataGridView1.RowsDefaultCellStyle.SelectionBackColor = Color.LightGray
                            DataGridView1.CurrentCell = DataGridView1.Item(datagridviewcolumn, i)
                            somethingfoundat = i
                            Exit Sub
                        End If
                    End If
                Next
                ' If this pass started from the top and found nothing, there is no match;
                ' otherwise the search restarts once from row 0.
                If somethingfoundat = -1 Then
                    Exit Do
                Else
                    somethingfoundat = -1
                End If
            Loop
            MsgBox(TextBox3.Text & " not found in " & ComboBox3.Text & " field", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub
    ''' <summary>
    ''' Deletes every non-new row whose cells are all Nothing or empty, then moves CurrentCell to
    ''' the first empty cell left and reports it. everythingok becomes True only when no such cell
    ''' exists, and this method never sets it to False.
    ''' </summary>
    Private Sub remove_dgv_empty_rows()
recheck:
        Dim datachecker As Boolean = True
        Dim deleted As Boolean = False
        ' Removing a row inside For Each over Rows can skip the next row, so any deletion restarts
        ' the scan at recheck until a full pass removes nothing.
        For Each Row As DataGridViewRow In DataGridView1.Rows
            datachecker = True
            For y As Integer = 0 To Row.Cells.Count - 1
                If Row.Cells(y).Value IsNot Nothing Then
                    If Row.Cells(y).Value <> "" Then
                        datachecker = False
                        Exit For
                    End If
                End If
            Next
            If datachecker Then
                If Row.IsNewRow = False Then
                    DataGridView1.Rows.Remove(Row)
                    deleted = True
                End If
            End If
        Next
        If deleted Then GoTo recheck
        DataGridView1.ClearSelection()
        If DataGridView1.Rows.Count > 0 Then
            ' The last row and the last column are left out of this check. A cell holding an empty
            ' string also counts as empty, since VB treats Nothing as an empty string when
            ' comparing. The message takes the column name from ComboBox3.Items(x), so those items
            ' must line up with the grid's columns, and it reports the row 1-based.
            For y As Integer = 0 To DataGridView1.Rows.Count - 2
                For x As Integer = 0 To DataGridView1.Rows(y).Cells.Count - 2
                    If DataGridView1.Rows(y).Cells(x).Value = Nothing Then
                        DataGridView1.CurrentCell = DataGridView1(x, y)
                        MsgBox(ComboBox3.Items(x) & " field is empty at row: " & y + 1)
                        Exit Sub
                    End If
                Next
            Next
        End If
        everythingok = True
    End Sub
End Class
