Imports System.Threading.Tasks
Imports WindowsApplication1.My

''' <summary>
''' The Blast window (Form1) as a user drives it from the main menu (Form8): the input files, the
''' recombination and genotyping runs, the Results and Sequence Tool tabs, and the rules they rest on.
''' </summary>
Public Class BlastWindowTests

    ''' <summary>
    ''' Clicks a button whose handler opens a modal dialog; the task ends when the handler has
    ''' ended, so that the next step does not run inside the closing dialog.
    ''' </summary>
    Private Shared Function Press(button As Func(Of Button)) As Task
        Dim done As New TaskCompletionSource(Of Boolean)
        Ui.Post(Sub()
                    Try
                        button().PerformClick()
                        done.SetResult(True)
                    Catch ex As Exception
                        done.SetException(ex)
                    End Try
                End Sub)
        Return done.Task
    End Function

    ''' <summary>Answers the file dialog that the pressed button opened.</summary>
    Private Shared Sub Choose(done As Task, filepath As String)
        Dim dialog As Task = Task.Run(Sub() Ui.ChooseFile(filepath))
        Task.WaitAny(dialog, done)
        If done.IsFaulted Then Throw done.Exception.InnerException
        dialog.Wait()
    End Sub

    ''' <summary>Save on the Results tab (Button10) to a new file of the working folder; gives its path.</summary>
    Private Shared Function SaveResults(name As String) As String
        Dim saved As String = Path.Combine(Ui.Work, name & "_" & Now.Ticks & ".txt")
        Ui.Run(Sub() MyProject.Forms.Form1.TabControl1.SelectedIndex = 2)
        Dim done = Press(Function() MyProject.Forms.Form1.Button10)
        Choose(done, saved)
        Assert.Equal("File saved", Ui.Answer())
        Ended(done)
        Return saved
    End Function

    Private Shared Sub Ended(t As Task)
        Assert.True(t.Wait(60000))
    End Sub

    ''' <summary>A file of the working folder holding the given lines.</summary>
    Private Shared Function Write(name As String, ParamArray lines As String()) As String
        Ui.Start()
        Dim target As String = Path.Combine(Ui.Work, name)
        File.WriteAllLines(target, lines)
        Return target
    End Function

    ''' <summary>The genotyping mode's Evolutionary Groups button (Form1.Button8_Click); gives its message.</summary>
    Private Shared Function ChooseGroups(groups As String) As String
        Ui.Run(Sub() MyProject.Forms.Form8.RadioButton2.Checked = True)
        Dim done = Press(Function() MyProject.Forms.Form8.Button8)
        Choose(done, groups)
        Dim message As String = Ui.Answer()
        Ended(done)
        Return message
    End Function

    ''' <summary>
    ''' The main menu with query, database and groups file chosen, then its run button (Button7)
    ''' in the given mode (0 recombination, 1 genotyping), which opens Form1. The groups file goes
    ''' through the genotyping mode's button; the recombination mode's own button opens Form4,
    ''' another issue's window.
    ''' </summary>
    Private Shared Sub OpenBlastWindow(mode As Integer, groups As String)
        Assert.StartsWith("Successfully loaded", LoadInputs(groups))
        If mode = 0 Then Ui.Run(Sub() MyProject.Forms.Form8.RadioButton1.Checked = True)
        Ui.Run(Sub() MyProject.Forms.Form8.Button7.PerformClick())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form1.Visible))
    End Sub

    ''' <summary>
    ''' Blast with the issue's parameters and the given threshold; answers the time message and,
    ''' in the recombination mode, Form2's count, which it gives back.
    ''' </summary>
    Private Shared Function RunBlast(Optional threshold As String = "3") As String
        Dim mode As Integer = Ui.Run(Function() MyProject.Forms.Form1.themode)
        Ui.Blast(threshold)
        Assert.StartsWith("Blast completed", Ui.Answer())
        Dim count As String = If(mode = 0, Ui.Answer(), Nothing)
        Assert.True(Ui.WaitFor(Function() Not MyProject.Forms.Form1.Panel4.Visible))
        Return count
    End Function

    Private Shared Function Acceptors() As String()
        Return Ui.Run(Function() MyProject.Forms.Form2.ListBox4.Items.Cast(Of Object).Select(Function(x) x.ToString).OrderBy(Function(x) x).ToArray)
    End Function

    ''' <summary>The main menu's Back button: the start window again, as the tests found it.</summary>
    Private Shared Sub BackToStart()
        Ui.Run(Sub() MyProject.Forms.Form8.Button3.PerformClick())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form15.Visible))
    End Sub

    ''' <summary>
    ''' Closes the Blast window as the user does, which closes Form2 and shows the main menu, then
    ''' goes back to the start window.
    ''' </summary>
    Private Shared Sub CloseBlastWindow()
        ' Form1 does not close while any blastn runs on the machine, another program's too: it
        ' says so, and the user tries again.
        For attempt As Integer = 1 To 30
            Ui.Post(Sub() MyProject.Forms.Form1.Close())
            If Ui.WaitFor(Function() MyProject.Forms.Form8.Visible, 5) Then Exit For
            Ui.Answer(seconds:=1)
            Threading.Thread.Sleep(1000)
        Next
        Assert.True(Ui.Run(Function() MyProject.Forms.Form8.Visible AndAlso Not MyProject.Forms.Form2.Visible))
        BackToStart()
    End Sub

    ''' <summary>The main menu with a query file (query.fasta), database.fasta and this groups file chosen; gives the groups file's message.</summary>
    Private Shared Function LoadInputs(groups As String, Optional query As String = Nothing) As String
        If query Is Nothing Then query = Ui.Copy("query.fasta")
        Ui.OpenMenu()
        ' Another test may have left the similarity plot mode on, which hides the database button.
        Ui.Run(Sub() MyProject.Forms.Form8.RadioButton2.Checked = True)
        Dim done = Press(Function() MyProject.Forms.Form8.Button4)
        Choose(done, query)
        Ended(done)
        done = Press(Function() MyProject.Forms.Form8.Button5)
        Choose(done, Ui.Copy("database.fasta"))
        Ended(done)
        Return ChooseGroups(groups)
    End Function

    <Fact>
    Public Sub Main_menu_loads_the_input_files_through_Form1()
        Assert.Equal("Successfully loaded 12 IDs", LoadInputs(Ui.Copy("groups.txt")))
        Dim done As Task
        Assert.Equal(Path.Combine(Ui.Work, "query.fasta"), Ui.Run(Function() MyProject.Forms.Form8.Label21.Text))
        Assert.Equal(Path.Combine(Ui.Work, "database.fasta"), Ui.Run(Function() MyProject.Forms.Form1.Label22.Text))
        Assert.Equal(Path.Combine(Ui.Work, "groups.txt"), Ui.Run(Function() MyProject.Forms.Form8.Label23.Text))
        Assert.Equal(3, Ui.Run(Function() MyProject.Forms.Form1.Seqhash.Count))
        Assert.Equal(1200, Ui.Run(Function() CStr(MyProject.Forms.Form1.Seqhash("REC_1")).Length))
        Assert.Equal(9, Ui.Run(Function() MyProject.Forms.Form1.dbhash.Count))
        ' A cancelled dialog keeps the file chosen before.
        done = Press(Function() MyProject.Forms.Form8.Button4)
        Choose(done, Nothing)
        Ended(done)
        Assert.Equal(Path.Combine(Ui.Work, "query.fasta"), Ui.Run(Function() MyProject.Forms.Form8.Label21.Text))
        BackToStart()
    End Sub

    <Fact>
    Public Sub Recombination_run_lists_REC_1_with_GB_donors_over_its_second_half()
        OpenBlastWindow(0, Ui.Copy("groups.txt"))
        Assert.Equal("Total possible acceptors found: 1", RunBlast())
        Assert.Equal({"REC_1"}, Acceptors())
        Dim donors = Ui.Run(Function() MyProject.Forms.Form2.ListBox3.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray)
        Assert.NotEmpty(donors)
        For Each d In donors
            ' "acceptor donor start end length"
            Dim f = d.Split(" "c)
            Assert.Equal("REC_1", f(0))
            Assert.StartsWith("GB_", f(1))
            Assert.True(CInt(f(2)) >= 500, d)
        Next
        ' The major donor bar above the query.
        Assert.StartsWith("GB_", Ui.Run(Function() CStr(MyProject.Forms.Form1.acceptor_mdonor_hash("REC_1"))))
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Panel13.Visible AndAlso MyProject.Forms.Form2.Panel13.Controls.Count > 1))
        CloseBlastWindow()
    End Sub

    <Fact>
    Public Sub Genotyping_run_gives_REC_1_coverage_in_GA_and_GB()
        OpenBlastWindow(1, Ui.Copy("db_groups.txt"))
        RunBlast()
        Assert.Equal({"QA_1", "QC_1", "REC_1"}, Acceptors())
        Assert.Equal("Unknown", Ui.Run(Function() CStr(MyProject.Forms.Form1.genbankexp_hash("REC_1"))))
        Ui.Run(Sub() MyProject.Forms.Form2.ListBox4.SelectedItem = "REC_1")
        Dim groups = Ui.Run(Function() MyProject.Forms.Form2.ListBox6.Items.Cast(Of Object).Select(Function(x) x.ToString.Split(" "c)(0)).Distinct.OrderBy(Function(x) x).ToArray)
        Assert.Equal({"GA", "GB"}, groups)
        CloseBlastWindow()
    End Sub

    ''' <summary>
    ''' A long run (many copies of the queries, a small step) shows its progress and stops on
    ''' Cancel, with the code's message.
    ''' </summary>
    <Fact>
    Public Sub Long_run_shows_progress_and_stops_on_Cancel()
        Dim queries = File.ReadAllLines(Path.Combine(Ui.Data, "query.fasta"))
        Dim many = Enumerable.Range(1, 20).SelectMany(Function(k) queries.Select(Function(l) If(l.StartsWith(">"), l & "_" & k, l))).ToArray
        Assert.StartsWith("Successfully loaded", LoadInputs(Ui.Copy("db_groups.txt"), Write("many.fasta", many)))
        Ui.Run(Sub() MyProject.Forms.Form8.Button7.PerformClick())
        Ui.Run(Sub()
                   MyProject.Forms.Form1.TextBox2.Text = "5"
                   MyProject.Forms.Form1.Button9.PerformClick()
               End Sub)
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form1.Label34.Text.StartsWith("Blast In Progress (")))
        Dim done = Press(Function() MyProject.Forms.Form1.Button4)
        Assert.Equal("Process has been canceled", Ui.Answer())
        Ended(done)
        Assert.False(Ui.Run(Function() MyProject.Forms.Form1.Panel4.Visible OrElse MyProject.Forms.Form2.Visible))
        CloseBlastWindow()
    End Sub

    <Fact>
    Public Sub Results_tab_saves_loads_searches_and_starts_a_new_project()
        OpenBlastWindow(0, Ui.Copy("groups.txt"))
        RunBlast()
        Dim saved As String = SaveResults("saved_results")
        Dim rows As Integer = Ui.Run(Function() MyProject.Forms.Form1.DataGridView1.Rows.Count)
        Dim lines = File.ReadAllLines(saved)
        Assert.Equal(26, lines(0).Split(vbTab).Length)
        Assert.Contains("<WINDOW_STEP>", lines)
        Assert.StartsWith("REC_1" & vbTab & "GB_", lines(Array.IndexOf(lines, "<MAJOR_DONORS>") + 1))
        ' Cancel in the save dialog saves nothing, though a name was given before.
        Dim done = Press(Function() MyProject.Forms.Form1.Button10)
        Choose(done, Nothing)
        Assert.Null(Ui.Answer("OK", 3))
        Ended(done)

        ' Load Results reads it back and opens the results window again.
        Ui.Run(Sub()
                   MyProject.Forms.Form1.acceptor_mdonor_hash.Clear()
                   MyProject.Forms.Form1.DataGridView1.Rows.Clear()
                   MyProject.Forms.Form1.TabControl1.SelectedIndex = 0
               End Sub)
        done = Press(Function() MyProject.Forms.Form1.Button13)
        Choose(done, saved)
        Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Ended(done)
        Assert.Equal(rows, Ui.Run(Function() MyProject.Forms.Form1.DataGridView1.Rows.Count))
        Assert.StartsWith("GB_", Ui.Run(Function() CStr(MyProject.Forms.Form1.acceptor_mdonor_hash("REC_1"))))

        ' Search: the next S-ACCESSION cell holding GB_, and a message when there is none.
        Ui.Run(Sub()
                   MyProject.Forms.Form1.TabControl1.SelectedIndex = 2
                   MyProject.Forms.Form1.ComboBox3.SelectedIndex = 3
                   MyProject.Forms.Form1.TextBox13.Text = "GB_"
                   MyProject.Forms.Form1.Button12.PerformClick()
               End Sub)
        Assert.StartsWith("GB_", Ui.Run(Function() CStr(MyProject.Forms.Form1.DataGridView1.CurrentCell.Value)))
        Ui.Run(Sub() MyProject.Forms.Form1.TextBox13.Text = "GC_")
        done = Press(Function() MyProject.Forms.Form1.Button12)
        Assert.Equal("GC_ not found in S-ACCESSION (4) field", Ui.Answer())
        Ended(done)

        ' Show Results reopens the results window once it was closed.
        Ui.Run(Sub() MyProject.Forms.Form2.Close())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form1.Button15.Enabled))
        Ui.Run(Sub() MyProject.Forms.Form1.TabControl1.SelectedIndex = 0)
        done = Press(Function() MyProject.Forms.Form1.Button15)
        Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Ended(done)
        Assert.Equal({"REC_1"}, Acceptors())

        ' New Project lies inside the window, asks, closes the windows and deletes the working files.
        Ui.Run(Sub() MyProject.Forms.Form1.TabControl1.SelectedIndex = 2)
        Assert.True(Ui.Run(Function()
                               Dim f = MyProject.Forms.Form1
                               Return f.ClientRectangle.Contains(f.RectangleToClient(f.Button11.RectangleToScreen(f.Button11.ClientRectangle)))
                           End Function))
        done = Press(Function() MyProject.Forms.Form1.Button11)
        Assert.Equal("Are you sure you want to cancel this project?", Ui.Answer("Yes"))
        Ended(done)
        Assert.False(File.Exists(Path.Combine(Ui.Work, "final_results")))
        Assert.True(Ui.Run(Function() MyProject.Forms.Form8.Visible))
        BackToStart()
    End Sub

    ''' <summary>
    ''' A second run while the results window is open shows only its own results: at threshold 90
    ''' no acceptor is left of the first run's REC_1 and its donors.
    ''' </summary>
    <Fact>
    Public Sub Second_run_shows_only_its_own_results_in_the_open_results_window()
        OpenBlastWindow(0, Ui.Copy("groups.txt"))
        Assert.Equal("Total possible acceptors found: 1", RunBlast())
        Assert.Equal("Total possible acceptors found: 0", RunBlast("90"))
        Assert.Empty(Acceptors())
        Assert.Equal(0, Ui.Run(Function() MyProject.Forms.Form2.ListBox3.Items.Count))
        CloseBlastWindow()
    End Sub

    <Fact>
    Public Sub Sequence_tool_shows_a_sequence_whole_or_in_part()
        OpenBlastWindow(0, Ui.Copy("groups.txt"))
        Dim query As String = Ui.Run(Function() CStr(MyProject.Forms.Form1.Seqhash("REC_1")))
        Ui.Run(Sub()
                   Dim f = MyProject.Forms.Form1
                   f.TabControl1.SelectedIndex = 1
                   f.TextBox10.Text = "REC_1"
                   f.Button7.PerformClick()
               End Sub)
        Assert.Equal(">REC_1" & vbLf & query, Ui.Run(Function() MyProject.Forms.Form1.RichTextBox2.Text.Replace(vbCr, "")))
        Assert.Equal("Group Name: GA", Ui.Run(Function() MyProject.Forms.Form1.Label15.Text))
        Assert.Equal("Sequence length: 1200", Ui.Run(Function() MyProject.Forms.Form1.Label16.Text))
        Assert.Equal("Shown length: 1200", Ui.Run(Function() MyProject.Forms.Form1.Label17.Text))
        Ui.Run(Sub()
                   Dim f = MyProject.Forms.Form1
                   f.RadioButton2.Checked = True
                   f.TextBox11.Text = "5"
                   f.TextBox12.Text = "10"
                   f.Button7.PerformClick()
               End Sub)
        Assert.Equal(">REC_1-4-10" & vbLf & query.Substring(4, 6), Ui.Run(Function() MyProject.Forms.Form1.RichTextBox2.Text.Replace(vbCr, "")))
        Assert.Equal("Shown length: 6", Ui.Run(Function() MyProject.Forms.Form1.Label17.Text))
        Assert.Equal("Sequence shown from/to: 5-10", Ui.Run(Function() MyProject.Forms.Form1.Label18.Text))
        ' The copy menu copies the selection.
        Assert.Equal(query.Substring(4, 6), Ui.Run(Function()
                                                       Dim f = MyProject.Forms.Form1
                                                       f.RichTextBox2.Select(f.RichTextBox2.Text.Length - 6, 6)
                                                       f.CopyToolStripMenuItem.PerformClick()
                                                       Return Clipboard.GetText()
                                                   End Function))
        Ui.Run(Sub() MyProject.Forms.Form1.RadioButton1.Checked = True)
        CloseBlastWindow()
    End Sub

    ''' <summary>
    ''' format_results on a results1 written here, through the Format results button (Button3,
    ''' hidden on the form): a self hit is dropped before the best hits are compared, and a donor
    ''' is kept when its PPOS exceeds that of the best hit of the query's own group by at least
    ''' the threshold (3: 80.00 against 77.00 is kept, against 77.01 it is not).
    ''' </summary>
    <Fact>
    Public Sub Format_results_drops_self_hits_and_keeps_donors_at_the_threshold()
        OpenBlastWindow(0, Ui.Copy("groups.txt"))
        Dim row = Function(window As String, subject As String, ppos As String) "REC_1---" & window & vbTab & subject & vbTab & "1e-80" & vbTab & "1" & vbTab & "200" & vbTab & "1" & vbTab & "200" & vbTab & "300" & vbTab & "200" & vbTab & "1200" & vbTab & ppos & "0" & vbTab & ppos
        Write("results1",
              row("0-->200", "GB_1", "80.00"), row("0-->200", "GA_1", "77.00"),
              row("100-->300", "GB_1", "80.00"), row("100-->300", "GA_1", "77.01"),
              row("200-->400", "REC_1", "100.00"), row("200-->400", "GB_2", "90.00"), row("200-->400", "GA_1", "80.00"))
        Ui.Run(Sub()
                   Dim f = MyProject.Forms.Form1
                   f.TextBox9.Text = "3"
                   f.Button3.Visible = True
                   f.Button3.PerformClick()
                   f.Button3.Visible = False
               End Sub)
        Dim written = File.ReadAllLines(Path.Combine(Ui.Work, "final_results")).Skip(1).Select(Function(l) String.Join(" ", l.Split(vbTab).Take(4))).ToArray
        Assert.Equal({"GA REC_1---0-->200 GB GB_1", "GA REC_1---200-->400 GB GB_2", "<MAJOR_DONORS>", "REC_1 GB_1 0-200"}, written)
        CloseBlastWindow()
    End Sub

    ''' <summary>
    ''' A query whose group no database sequence has is unique: it gets the group of most of its
    ''' best hits as a warning, and is judged with that group (QC_1 given GZ is taken as GC, so it
    ''' is no acceptor).
    ''' </summary>
    <Fact>
    Public Sub Query_of_a_unique_group_gets_a_warning_group()
        Dim groups = File.ReadAllLines(Path.Combine(Ui.Data, "groups.txt")).Select(Function(l) If(l.StartsWith("QC_1" & vbTab), "QC_1" & vbTab & "GZ", l)).ToArray
        OpenBlastWindow(0, Write("groups_unique.txt", groups))
        Assert.Equal("Total possible acceptors found: 1", RunBlast())
        Assert.Equal({"REC_1"}, Acceptors())
        Assert.Equal("GC", Ui.Run(Function() CStr(MyProject.Forms.Form1.genbankexp_hash_uniq_query_evol_groups1("QC_1"))))
        ' Saved, the warning has a section of its own; loaded again, it is no row of the grid.
        Dim rows As Integer = Ui.Run(Function() MyProject.Forms.Form1.DataGridView1.Rows.Count)
        Dim saved As String = SaveResults("saved_warnings")
        Assert.Contains("QC_1" & vbTab & "GC", File.ReadAllLines(saved).SkipWhile(Function(l) l <> "<WARNINGS>"))
        Ui.Run(Sub() MyProject.Forms.Form1.TabControl1.SelectedIndex = 0)
        Dim done = Press(Function() MyProject.Forms.Form1.Button13)
        Choose(done, saved)
        Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Ended(done)
        Assert.Equal(rows, Ui.Run(Function() MyProject.Forms.Form1.DataGridView1.Rows.Count))
        Assert.Equal("GC", Ui.Run(Function() CStr(MyProject.Forms.Form1.genbankexp_hash_uniq_query_evol_groups1("QC_1"))))
        CloseBlastWindow()
    End Sub

    <Fact>
    Public Sub Groups_file_is_read_past_a_blank_line_and_refused_with_spaces_or_extra_tabs()
        Ui.OpenMenu()
        Assert.Equal("Successfully loaded 2 IDs", ChooseGroups(Write("groups_blank.txt", "GA_1" & vbTab & "GA", "", "GA_2" & vbTab & "GA")))
        Assert.Equal("File contains unexpected spaces or tabs. Please check the input file format", ChooseGroups(Write("groups_space.txt", "GA_1" & vbTab & "GA", "GA_2 GA")))
        Assert.Equal("-", Ui.Run(Function() MyProject.Forms.Form8.Label23.Text))
        Assert.Equal("File contains unexpected spaces or tabs. Please check the input file format", ChooseGroups(Write("groups_tabs.txt", "GA_1" & vbTab & "GA" & vbTab & "x")))
        Assert.Equal("Please check the input file.", ChooseGroups(Write("groups_none.txt", "GA_1")))
        Assert.Equal("-", Ui.Run(Function() MyProject.Forms.Form8.Label23.Text))
        BackToStart()
    End Sub

    <Fact>
    Public Sub Results_file_that_does_not_match_the_loaded_files_is_refused()
        OpenBlastWindow(0, Ui.Copy("groups.txt"))
        Dim header As String = String.Join(vbTab, {"Q-ORGANISM", "Q-ACCESSION", "S-ORGANISM", "S-ACCESSION", "E-VALUE", "Q-START", "Q-END", "S-START", "S-END", "BITSCORE", "Q-LENGTH", "S-LENGTH", "PIDENT", "PPOS", "S-ORGANISM", "S-ACCESSION", "E-VALUE", "Q-START", "Q-END", "S-START", "S-END", "BITSCORE", "Q-LENGTH", "S-LENGTH", "PIDENT", "PPOS"})
        Dim rest As String = vbTab & "1e-90" & vbTab & "1" & vbTab & "200" & vbTab & "1" & vbTab & "200" & vbTab & "300" & vbTab & "200" & vbTab & "1200" & vbTab & "98.000" & vbTab & "98.00"
        Dim cases = {
            ({header, "GA" & vbTab & "REC_1---0-->200" & vbTab & "GX" & vbTab & "GX_9" & rest}, "Query file: ID GX_9 was not found in database file"),
            ({header, "GA" & vbTab & "REC_9---0-->200" & vbTab & "GB" & vbTab & "GB_1" & rest}, "Query file: ID REC_9 was not found in query file"),
            ({"Q-ORGANISM" & vbTab & "Q-ACCESSION"}, "Invalid input, please check your input file.")}
        For Each c In cases
            Dim done = Press(Function() MyProject.Forms.Form1.Button13)
            Choose(done, Write("results_wrong.txt", c.Item1))
            Assert.Equal(c.Item2, Ui.Answer())
            Ended(done)
            Assert.False(Ui.Run(Function() MyProject.Forms.Form2.Visible))
        Next
        CloseBlastWindow()
    End Sub

End Class
