' Runs the results side of the main form. It loads a tab-separated results file into DataGridView1
' and saves the grid back in the same layout. It also searches one chosen column, shows a whole
' sequence or a range of one, and tracks or cancels the Blast run. A saved file holds the
' 26-column header, one line per grid row, optional <WARNINGS> rows, a <WINDOW_STEP> marker with
' its values line, and <MAJOR_DONORS> rows; savedgv writes this layout and fill_datagrid reads it
' back into the grid and the shared hashes. load_results_sub checks a chosen file's header and IDs
' before fill_datagrid runs, while the worker's completion handler formats results and fills the
' grid from final_results. Option Compare Text makes every = and <> string comparison here
' case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Me.Resize
        ' The tab control fills the form below its own top edge, and the labels, text box, group
        ' box and grid are then sized from its new width, so this order of assignments matters.
        TabControl1.Height = Me.Height - TabControl1.Top
        TabControl1.Width = Me.Width
        Label24.Width = TabControl1.Width - 50
        Label25.Width = TabControl1.Width - 50
        Label26.Width = TabControl1.Width - 50
        ' Centres Panel1 across the form. The / gives a Double that is rounded to Integer on
        ' assignment: a width of 801 and a panel of 300 give 250.5, which banker's rounding makes
        ' 250.
        Panel1.Left = ((Me.Width - Panel1.Width) / 2)
        Label19.Width = TabControl1.Width - 30
        RichTextBox2.Width = Label19.Width - 2
        GroupBox1.Width = Label19.Width - 5
        DataGridView1.Width = TabControl1.Width - 19
        ' The grid ends 85 pixels above the bottom of the tab control, measured from the grid's
        ' own top.
        DataGridView1.Height = TabControl1.Height - DataGridView1.Top - 85
        Panel4.Left = Label24.Left
        Panel4.Width = Label24.Width
    End Sub


    ''' <summary>
    ''' Reads finalresultsfile line by line with tabs as delimiters. A small state machine driven by
    ''' marker lines decides whether each line becomes a grid row, a warning entry, the window and
    ''' step values, or a major-donor entry. Rows are appended, so callers that reload clear
    ''' DataGridView1 first, as load_results_sub does.
    ''' </summary>
    Public Sub fill_datagrid()
        Dim inwarnings As Boolean = False
        Dim inwindow As Boolean = False
        Dim inmdonor As Boolean = False

        Dim parsecsvfinal As FileIO.TextFieldParser = New FileIO.TextFieldParser(finalresultsfile)
        ' The donor hashes are emptied so that entries from a previously loaded file do not mix
        ' with this one.
        acceptor_mdonor_hash.Clear()
        acceptor_mdonor_ft_hash.Clear()
        parsecsvfinal.Delimiters = New String() {vbTab}
        Dim csvinputfinal() As String
        While parsecsvfinal.EndOfData = False
            csvinputfinal = parsecsvfinal.ReadFields
                ' The 26 column headers are added only when the grid has none yet, so they are
                ' built once and kept across later fills.
                If DataGridView1.Columns.Count = 0 And csvinputfinal.Count > 0 Then
                    'ORF 1 (QUERY ORF) and ORF 2 (SUBJECT ORF)
                    DataGridView1.Columns.Add("Column1", "Q-ORGANISM")
                    DataGridView1.Columns.Add("Column2", "Q-ACCESSION")
                    DataGridView1.Columns.Add("Column3", "S-ORGANISM")
                    DataGridView1.Columns.Add("Column4", "S-ACCESSION")
                    DataGridView1.Columns.Add("Column5", "E-VALUE")
                    DataGridView1.Columns.Add("Column6", "Q-START")
                    DataGridView1.Columns.Add("Column7", "Q-END")
                    DataGridView1.Columns.Add("Column8", "S-START")
                    DataGridView1.Columns.Add("Column9", "S-END")
                    DataGridView1.Columns.Add("Column10", "BITSCORE")
                    DataGridView1.Columns.Add("Column11", "Q-LENGTH")
                    DataGridView1.Columns.Add("Column12", "S-LENGTH")
                    DataGridView1.Columns.Add("Column13", "PIDENT")
                    DataGridView1.Columns.Add("Column14", "PPOS")
                    'ORF 3 (QUERY ORF) and ORF 4 (SUBJECT ORF)
                    DataGridView1.Columns.Add("Column15", "S-ORGANISM")
                    DataGridView1.Columns.Add("Column16", "S-ACCESSION")
                    DataGridView1.Columns.Add("Column17", "E-VALUE")
                    DataGridView1.Columns.Add("Column18", "Q-START")
                    DataGridView1.Columns.Add("Column19", "Q-END")
                    DataGridView1.Columns.Add("Column20", "S-START")
                    DataGridView1.Columns.Add("Column20", "S-END")
                    DataGridView1.Columns.Add("Column20", "BITSCORE")
                    DataGridView1.Columns.Add("Column20", "Q-LENGTH")
                    DataGridView1.Columns.Add("Column20", "S-LENGTH")
                    DataGridView1.Columns.Add("Column20", "PIDENT")
                    DataGridView1.Columns.Add("Column20", "PPOS")
                End If
                ' A line with a field exactly equal to BITSCORE is the header line and is skipped
                ' entirely.
                If Not csvinputfinal.Contains("BITSCORE") Then
                    'fin output file
                    'begin warnings
                    If csvinputfinal.Contains("<WARNINGS>") Then
                        inwarnings = True
                    End If
                    'extracting window and step
                    If inwindow Then
                        window = csvinputfinal(0)
                        wstep = csvinputfinal(1)
                        TextBox1.Text = window.ToString
                        TextBox2.Text = wstep.ToString
                        inwindow = False
                    Else
                        ' The marker line only arms inwindow and is not processed further, so it
                        ' never reaches the warnings or grid branches below.
                        If csvinputfinal.Contains("<WINDOW_STEP>") Then
                            inwindow = True
                        Else
                            ' <MAJOR_DONORS> closes the warnings section, so from here on only
                            ' donor entries are collected.
                            If csvinputfinal.Contains("<MAJOR_DONORS>") Then
                                inmdonor = True
                                inwarnings = False
                            End If
                            'Handling warnings reading from final output file (BEGIN)
                            If inwarnings Then
                                ' Each warning row maps its first field to its second; the
                                ' <WARNINGS> marker line itself is not stored.
                                If Not csvinputfinal.Contains("<WARNINGS>") Then genbankexp_hash_uniq_query_evol_groups1(csvinputfinal(0)) = csvinputfinal(1)
                            End If
                            'Handling warnings reading from final output file (END)
                            'handling major donor detection for ambiguous cases (BEGIN)
                            If inmdonor Then
                                If Not csvinputfinal.Contains("<MAJOR_DONORS>") Then
                                    ' A donor row such as A, D, 10, 200 stores D as the donor of A
                                    ' and appends "10", tab, "200", tab to A's entry in
                                    ' acceptor_mdonor_ft_hash. A repeated A replaces the donor but
                                    ' keeps appending to the second hash.
                                    acceptor_mdonor_hash(csvinputfinal(0)) = csvinputfinal(1)
                                    For kk = 2 To csvinputfinal.Count - 1
                                        acceptor_mdonor_ft_hash(csvinputfinal(0)) = acceptor_mdonor_ft_hash(csvinputfinal(0)) & csvinputfinal(kk) & vbTab
                                    Next
                                End If
                            ElseIf Not inwarnings Then
                                ' Only lines met before any marker become grid rows, because both
                                ' section flags are still False then.
                                DataGridView1.Rows.Add(csvinputfinal)
                            End If
                            'handling major donor detection for ambiguous cases (END)
                        End If
                    End If
                End If
        End While
        parsecsvfinal.Close()

        ' A results window left open by an earlier fill goes: a fresh one, in the mode that Form8
        ' gave both forms, shows these results.
        If Form2.Visible Then Form2.Dispose()
        Form2.mode = themode
        Form2.Visible = True
        ' Each search choice reads like "E-VALUE (5)", the header plus its 1-based position. Its
        ' SelectedIndex therefore equals the grid column index used by the search.
        ComboBox3.Items.Clear()
        For h = 0 To DataGridView1.Columns.Count - 1
            ComboBox3.Items.Add(DataGridView1.Columns(h).HeaderText & " (" & CStr(h + 1) & ")")
        Next
        Form2.show_results()
    End Sub

    Private Sub TextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TextBox10.TextChanged
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button7.Click
        Try
            ' With RadioButton1 the whole sequence for the ID in TextBox10 is shown in FASTA form.
            If Seqhash(TextBox10.Text) <> Nothing And RadioButton1.Checked = True Then
                RichTextBox2.Text = ">" & TextBox10.Text & vbCrLf & Seqhash(TextBox10.Text)
            End If

            If Seqhash(TextBox10.Text) <> Nothing And RadioButton2.Checked = True Then
                ' TextBox11 and TextBox12 are a 1-based inclusive range. From 3 to 7 gives start
                ' index 2 and Substring length 5, and the header becomes ">id-2-7".
                Dim from2substr As Integer = CInt(TextBox11.Text) - 1
                Dim to2substr As Integer = CInt(TextBox12.Text)
                Dim length1 As Integer = Len(Seqhash(TextBox10.Text))
                If CInt(TextBox12.Text) > length1 Then
                    MsgBox("The sequence size is " & length1, MsgBoxStyle.Exclamation, "Out of range")
                End If
                ' Any failure here, such as non-numeric range text or a start past the sequence
                ' end, goes to the Catch message below.
                Dim extract1 As String = Seqhash(TextBox10.Text).Substring(from2substr, to2substr - from2substr)
                RichTextBox2.Text = ">" & TextBox10.Text & "-" & from2substr & "-" & to2substr & vbCrLf & extract1
                Label17.Text = "Shown length: " & extract1.Length
            End If

            Label14.Text = "Sequence ID: " & TextBox10.Text
            Label15.Text = "Group Name: " & genbankexp_hash(TextBox10.Text)
            Label16.Text = "Sequence length: " & Len(Seqhash(TextBox10.Text))

            ' When the range boxes are enabled, the shown length is recomputed from the boxes as
            ' to − from + 1, so 3 to 7 gives 5.
            If TextBox11.Enabled = True Then
                Label18.Text = "Sequence shown from/to: " & TextBox11.Text & "-" & TextBox12.Text
                Label17.Text = "Shown length: " & CInt(TextBox12.Text) - CInt(TextBox11.Text) + 1
            Else
                Label17.Text = "Shown length: " & Len(Seqhash(TextBox10.Text))
                Label18.Text = "Sequence shown from/to: " & "-"
            End If
        Catch
            MsgBox("Please ensure that your input file and the range values are valid", MsgBoxStyle.Exclamation, "An error occured")
        End Try
    End Sub

    Private Sub Button13_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Button13.MouseLeave
        Label20.Text = ""
    End Sub

    Private Sub Button13_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Button13.MouseMove
        Label20.Text = "Load and edit a T-RECS results file"
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button12.Click
        ' A Count of 1 is only the empty new row, so the search needs at least one data row.
        If DataGridView1.Rows.Count > 1 Then
            ' While True loops until an Exit. The scan starts after the last match. If it fails
            ' after a previous match, the start is reset to -1 and rows are scanned once more from
            ' the top, so the search wraps around once before reporting not found.
            While True
                DataGridView1.ClearSelection()
                For h = somethingfoundat + 1 To DataGridView1.Rows.Count - 2
                    'DataGridView1.Rows.Count - 2 (minus 2 is because the initializer row adds an empty row at the end of the datagridview, so the last row in this datagridview is always null)
                    If DataGridView1.Item(datagridviewcolumn, h).Value <> Nothing And DataGridView1.Item(datagridviewcolumn, h).Value <> "" Then
                        ' The cell text is tested with String.Contains, a case-sensitive substring
                        ' test that Option Compare Text does not affect.
                        If DataGridView1.Item(datagridviewcolumn, h).Value.contains(TextBox13.Text) Then
                            DataGridView1.RowsDefaultCellStyle.SelectionBackColor = Color.LightGray
                            DataGridView1.CurrentCell = DataGridView1.Item(datagridviewcolumn, h)
                            ' Recording the row makes the next click continue from the row after
                            ' this match.
                            somethingfoundat = h
                            Exit Sub
                        End If
                    End If
                Next
                If somethingfoundat = -1 Then Exit While
                somethingfoundat = -1
            End While
            MsgBox(TextBox13.Text & " not found in " & ComboBox3.Text & " field", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ComboBox3.SelectedIndexChanged
        ' Changing the searched column restarts the search from the top row.
        somethingfoundat = -1
        datagridviewcolumn = ComboBox3.SelectedIndex
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button13.Click
        ' No file can be loaded while busy is set.
        If busy = True Then Exit Sub
        OpenFileDialog2.Title = "Results file"
        If OpenFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            finalresultsfile = OpenFileDialog2.FileName
            load_results_sub(finalresultsfile)
        End If
    End Sub

    ''' <summary>
    ''' Checks that the file starts with the exact 26-column header and that every ID pair in its
    ''' leading data lines is known to the loaded files. Only then does it clear the grid and call
    ''' fill_datagrid, and it stops at the first failure with a message.
    ''' </summary>
    Public Sub load_results_sub(ByVal resultsfile As String)
        finalresultsfile = resultsfile
        Dim parsecsvresult As System.IO.StreamReader = New System.IO.StreamReader(resultsfile)
        Dim line1 As String = parsecsvresult.ReadLine
        ' The header must match exactly, tabs included, though Option Compare Text lets letter
        ' case differ.
        If line1 <> "Q-ORGANISM" & vbTab & _
        "Q-ACCESSION" & vbTab & _
        "S-ORGANISM" & vbTab & _
        "S-ACCESSION" & vbTab & _
        "E-VALUE" & vbTab & _
        "Q-START" & vbTab & _
        "Q-END" & vbTab & _
        "S-START" & vbTab & _
        "S-END" & vbTab & _
        "BITSCORE" & vbTab & _
        "Q-LENGTH" & vbTab & _
        "S-LENGTH" & vbTab & _
        "PIDENT" & vbTab & _
        "PPOS" & vbTab & _
        "S-ORGANISM" & vbTab & _
        "S-ACCESSION" & vbTab & _
        "E-VALUE" & vbTab & _
        "Q-START" & vbTab & _
        "Q-END" & vbTab & _
        "S-START" & vbTab & _
        "S-END" & vbTab & _
        "BITSCORE" & vbTab & _
        "Q-LENGTH" & vbTab & _
        "S-LENGTH" & vbTab & _
        "PIDENT" & vbTab & _
        "PPOS" Then
            MsgBox("Invalid input, please check your input file.", MsgBoxStyle.Exclamation)
            parsecsvresult.Close()
        Else
            Dim qorf1 As String = Nothing
            Dim sorf1 As String = Nothing
            Dim ev1 As String = Nothing
            line1 = parsecsvresult.ReadLine
            ' ReadLine gives Nothing at end of file, and an empty line also equals Nothing in a VB
            ' string comparison, so checking stops at the first empty line as well as at the end.
            ' A file with only the header skips the loop and is loaded with no rows.
            Do Until line1 = Nothing
                line1 = line1.Replace(" ", "")
                ' All spaces are removed first. Groups 1, 2 and 3 of fresults_regex give the query
                ' ID, the subject ID and the e-value.
                Dim matchline As match = fresults_regex.match(line1)
                If matchline.Success Then
                    qorf1 = matchline.groups(1).ToString
                    sorf1 = matchline.groups(2).ToString
                    ev1 = matchline.groups(3).ToString
                End If
                ' If the first data line does not match, the IDs stay Nothing and the file is
                ' reported as having no events. A later line that does not match keeps and
                ' re-checks the previous line's IDs.
                If sorf1 = Nothing Then
                    MsgBox("No recombination events found.", MsgBoxStyle.Information)
                    parsecsvresult.Close()
                    Exit Sub
                End If
                ' The subject ID must be in dbhash and the query ID in Seqhash, and both must be
                ' in genbankexp_hash; the reader is closed before each early exit.
                If dbhash.ContainsKey(sorf1) = False Then
                    MsgBox("Query file: ID " & sorf1 & " was not found in database file")
                    parsecsvresult.Close()
                    Exit Sub
                End If
                If Seqhash.ContainsKey(qorf1) = False Then
                    MsgBox("Query file: ID " & qorf1 & " was not found in query file")
                    parsecsvresult.Close()
                    Exit Sub
                End If
                If genbankexp_hash.ContainsKey(sorf1) = False Then
                    MsgBox("Query file: ID " & sorf1 & " was not found in IDs and groups file")
                    parsecsvresult.Close()
                    Exit Sub
                End If
                If genbankexp_hash.ContainsKey(qorf1) = False Then
                    MsgBox("Query file: ID " & qorf1 & " was not found in IDs and groups file")
                    parsecsvresult.Close()
                    Exit Sub
                End If
                line1 = parsecsvresult.ReadLine
            Loop
            parsecsvresult.Close()

            ' The grid is emptied here because fill_datagrid only appends rows.
            DataGridView1.Rows.Clear()
            fill_datagrid()
            Button15.Enabled = False
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
        Handles BackgroundWorker1.RunWorkerCompleted
        ' Any non-blank text left in TextBox14 after removing line breaks counts as a
        ' cancellation, just as the cancel buttons setting canceled does.
        If TextBox14.Text.Replace(vbCrLf, Nothing) <> Nothing Then canceled = True
        If canceled Then
            MsgBox("Process has been canceled")
            ' During an automatic run driven by Form14, a canceled run also hides this form.
            If Form14.is_doing_autotrecs = True Then Me.Visible = False
        Else
            ' themode 0 uses format_results and any other value uses format_results_no_filter, the
            ' same choice Button3 forces back to 0.
            If themode = 0 Then
                format_results()
            Else
                format_results_no_filter()
            End If
            ' In automatic mode Form14 is handed the finish step, and the grid is not filled here.
            If Form14.autotrecs = True Then
                If Form14.general_recomb_seek = True Then
                    Form14.general_trecs_finished()
                Else
                    Form14.clustering_trecs_finished()
                End If
            Else
                blast_time_message(timestart, timeend, seconds, minutes, hours)

                Try
                    ' The run's output is read from final_results; if the parser fails, for
                    ' example because the file is absent, the message below is shown.
                    finalresultsfile = "final_results"
                    fill_datagrid()
                Catch ex As Exception
                    MsgBox("Final results file was not found. Please run Blast again.")
                End Try

            End If

            ' The progress panel is hidden only for a finished run; the cancel handlers hide it
            ' themselves.
            Panel4.Visible = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Timer1.Tick
        ' Shows available physical memory divided by 1024 twice, that is in megabytes.
        Label39.Text = Format(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024, "###,## MB")
        If Panel4.Visible And CheckBox1.Checked Then
            Dim tothits As Integer
            ' While createhash is True, every header ">X---Y" in query_formated.fasta is numbered
            ' 1, 2, 3 in file order in progress_hash. The count of keys is the total used for the
            ' percentage.
            If My.Computer.FileSystem.FileExists("query_formated.fasta") And createhash Then
                Dim fs2 = New System.IO.FileStream("query_formated.fasta", System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Dim line2 As String
                Dim fr2 As New System.IO.StreamReader(fs2)
                Dim gidregex As Regex = New Regex("^>(\S+---\S+)")
                Dim ghitcounter As Integer = 1
                Do
                    line2 = fr2.ReadLine()
                    If line2 <> Nothing Then
                        Dim match1 As Match = gidregex.Match(line2)
                        If match1.Success Then
                            progress_hash(match1.Groups(1).ToString) = ghitcounter
                            ghitcounter = ghitcounter + 1
                        End If
                    End If
                Loop Until line2 = Nothing
                fr2.Close()
                fs2.Close()
            End If
            tothits = progress_hash.Keys.Count

            If My.Computer.FileSystem.FileExists("results1") Then
                ' Once results1 exists the numbering is frozen, so the query file is no longer
                ' re-read on later ticks.
                createhash = False
                Dim fs1 = New System.IO.FileStream("results1", System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Dim line1 As String = Nothing
                Dim fr1 As New System.IO.StreamReader(fs1)
                Dim gidregex As Regex = New Regex("^(\S+---\S+)\t")
                Dim hitcounter As Integer = 0
                ' The lines alternate between testemptystring and line1, and the label updates
                ' only when a read returns Nothing or an empty line, using the line read just
                ' before it.
                Do
                    Dim testemptystring As String = fr1.ReadLine
                    If testemptystring = Nothing Then
                        If line1 <> Nothing Then
                            Dim match1 As Match = gidregex.Match(line1)
                            If match1.Success Then
                                ' The first field of that line is looked up for its position.
                                ' Position 30 of 120 IDs gives CInt(30 * 100 / 120) = 25, shown as
                                ' "(25%) - 30/120".
                                Label34.Text = "Blast In Progress" & " (" & CInt(CInt(progress_hash(match1.Groups(1).ToString)) * 100 / tothits) & "%) - " & CInt(progress_hash(match1.Groups(1).ToString)) & "/" & tothits
                            End If
                        End If
                    End If
                    line1 = fr1.ReadLine()
                Loop Until line1 = Nothing
                fr1.Close()
                fs1.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns the Boolean as Object. It is True when any
    ''' process named blastn is running on this machine, not just one started here.
    ''' </summary>
    Public Function checkprocess()
        Dim hasprocess As Boolean = False

        Dim prs() As System.Diagnostics.Process
        prs = Process.GetProcessesByName("blastn")
        If prs.Count > 0 Then
            hasprocess = True
        Else
            hasprocess = False
        End If
        Return hasprocess
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button4.Click
        ' canceled is set before the worker is stopped so that RunWorkerCompleted shows the cancel
        ' message instead of formatting results.
        If checkprocess() = True Then
            canceled = True
            BackgroundWorker1.CancelAsync()
            BackgroundWorker1.Dispose()
            ' proc is killed only if it exists and is still running, so HasExited is never read on
            ' Nothing.
            If proc IsNot Nothing AndAlso Not proc.HasExited Then proc.Kill()
            Panel4.Visible = False
        Else
            Panel4.Visible = False
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button11.Click
        If busy = True Then Exit Sub
        ' After confirmation this form and Form2 are closed and deletefiles runs.
        If MsgBox("Are you sure you want to cancel this project?", MsgBoxStyle.YesNo, "T-RECS") = MsgBoxResult.Yes Then
            Close()
            Form2.Close()
            deletefiles()
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button10.Click
        Dim mypath As String = System.IO.Directory.GetCurrentDirectory
        SaveFileDialog1.Title = "Results file name"
        SaveFileDialog1.DefaultExt = "txt"
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim engfilename As String = SaveFileDialog1.FileName
        ' Saving is skipped on Cancel, though the dialog keeps the name of an earlier save, and
        ' when FileName is empty.
        If engfilename <> Nothing Then
            savedgv(engfilename, DataGridView1)
        End If

    End Sub

    Public Sub savedgv(ByRef txtfile As String, ByVal dgv As DataGridView)
        ' The file is overwritten, not appended to, and written as ASCII.
        Dim writetofile As New StreamWriter(txtfile, False, System.Text.Encoding.ASCII)
        Dim line As String = Nothing
        writetofile.WriteLine("Q-ORGANISM" & vbTab &
                        "Q-ACCESSION" & vbTab &
                        "S-ORGANISM" & vbTab &
                        "S-ACCESSION" & vbTab &
                        "E-VALUE" & vbTab &
                        "Q-START" & vbTab &
                        "Q-END" & vbTab &
                        "S-START" & vbTab &
                        "S-END" & vbTab &
                        "BITSCORE" & vbTab &
                        "Q-LENGTH" & vbTab &
                        "S-LENGTH" & vbTab &
                        "PIDENT" & vbTab &
                        "PPOS" & vbTab &
                        "S-ORGANISM" & vbTab &
                        "S-ACCESSION" & vbTab &
                        "E-VALUE" & vbTab &
                        "Q-START" & vbTab &
                        "Q-END" & vbTab &
                        "S-START" & vbTab &
                        "S-END" & vbTab &
                        "BITSCORE" & vbTab &
                        "Q-LENGTH" & vbTab &
                        "S-LENGTH" & vbTab &
                        "PIDENT" & vbTab &
                        "PPOS")
        ' Count - 2 leaves out the empty new row at the bottom of the grid.
        For k = 0 To dgv.Rows.Count - 2
            For l = 0 To dgv.Columns.Count - 1
                Dim tempval As String = dgv.Item(l, k).Value
                line = line & tempval & vbTab
            Next
            ' Each cell is followed by a tab, and the last tab is cut, so a 26-column row has 25
            ' tabs. An empty cell becomes an empty field between tabs.
            line = line.Substring(0, line.Length - 1)
            writetofile.WriteLine(line)
            line = Nothing
        Next

        ' The warnings section is written only when there are warnings, and entries with an empty
        ' key or value are left out.
        If genbankexp_hash_uniq_query_evol_groups1.Keys.Count > 0 Then
            writetofile.WriteLine("<WARNINGS>")
            For Each k In genbankexp_hash_uniq_query_evol_groups1.Keys
                If k <> Nothing And genbankexp_hash_uniq_query_evol_groups1.Item(k) <> Nothing Then
                    writetofile.WriteLine(k & vbTab & genbankexp_hash_uniq_query_evol_groups1.Item(k).ToString)
                End If
            Next
        End If

        ' The line break inside WriteLine puts the marker and the "window tab step" values on
        ' separate lines, the two-line shape fill_datagrid expects.
        writetofile.WriteLine("<WINDOW_STEP>" & vbCrLf & CStr(window) & vbTab & CStr(wstep))

        writetofile.WriteLine("<MAJOR_DONORS>")
        For Each k In from_to_major_donor_hash.Keys
            ' Each donor line is the key, its donor and its from/to text, written tab-separated.
            ' fill_datagrid splits this back into the first field, the second field and the rest.
            writetofile.WriteLine(k & vbTab & major_donor_hash(k) & vbTab & from_to_major_donor_hash(k))
        Next

        writetofile.Close()

        MsgBox("File saved", MsgBoxStyle.Information)
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button15.Click
        If busy = True Then Exit Sub
        ' Reopens Form2 on the results already loaded, and the button stays disabled until it is
        ' enabled again elsewhere.
        Button15.Enabled = False
        Form2.Visible = True
        Form2.show_results()
    End Sub

    Public Sub Panel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Panel3.Click
        If busy = True Then Exit Sub
        ' Panel5, the cancel control, is disabled before Button9_Click is called.
        Panel5.Enabled = False
        Button9_Click(Nothing, Nothing)
        ' Button9_Click has set the same value before it started the run.
        max_target_seqs = dbhash.Keys.Count
    End Sub

    Private Sub Panel3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Panel3.MouseLeave
        ' Panel3 appears when the pointer moves over Panel2 and disappears when it leaves Panel3.
        Panel3.Visible = False
        Label20.Text = ""
    End Sub

    Private Sub Panel3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Panel3.MouseMove
        Label20.Text = "Start Blast. IMPORTANT: Completion time depends on your system performance and query/database file size"
    End Sub

    Private Sub Label22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Label22.Click
    End Sub

    Private Sub Panel2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Panel2.MouseMove
        Panel3.Visible = True
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles Panel2.Paint

    End Sub

    Private Sub Panel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Panel5.Click
        If busy = True Then Exit Sub
        If checkprocess() = True Then
            canceled = True
            BackgroundWorker1.CancelAsync()
            BackgroundWorker1.Dispose()
            If proc IsNot Nothing AndAlso Not proc.HasExited Then proc.Kill()
            Panel4.Visible = False
        Else
            Panel4.Visible = False
        End If
    End Sub

    Private Sub Panel5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Panel5.MouseLeave
        Panel5.BackgroundImage = PictureBox2.Image
        Label20.Text = ""
    End Sub

    Private Sub Panel5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Panel5.MouseMove
        Panel5.BackgroundImage = PictureBox1.Image
        Label20.Text = "Cancel the blast process"
    End Sub

    Private Sub Panel5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles Panel5.Paint

    End Sub

    Private Sub Label21_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Label21.TextChanged
        ' Any change to Label21, Label22 or Label23 disables Button15, so the earlier Form2
        ' results cannot be reopened.
        Button15.Enabled = False
    End Sub

    Private Sub Label22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Label22.TextChanged
        Button15.Enabled = False
    End Sub

    Private Sub Label23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Label23.TextChanged
        Button15.Enabled = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CheckBox1.CheckedChanged
        Label34.Text = "Blast In Progress"
    End Sub


    Private Sub CheckBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles CheckBox1.MouseMove
        Label20.Text = "If this option is checked blast progress will be displayed. However, this may slow down the process."
    End Sub

    Private Sub CheckBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBox1.MouseLeave
        Label20.Text = ""
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles Panel3.Paint

    End Sub

    Private Sub Panel3_ContextMenuStripChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Panel3.ContextMenuStripChanged

    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button3.Click
        ' Forces mode 0 and reformats, so a later RunWorkerCompleted also uses format_results.
        themode = 0
        format_results()
    End Sub

    Private Sub RichTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RichTextBox2.TextChanged
    End Sub


    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CopyToolStripMenuItem.Click
        ' Clipboard.SetText throws on an empty string, so copying happens only when text is
        ' selected.
        If RichTextBox2.SelectedText <> "" Then
            Clipboard.SetText(RichTextBox2.SelectedText)
        End If
    End Sub

End Class
