Imports System.Reflection
Imports WindowsApplication1.My

''' <summary>
''' The Results window (Form2) and its group filter (Form11) as a user drives them after a
''' recombination run or a loaded results file, and the rules its jobs rest on. One test does a
''' real run; the others load results.txt of tests/data (saved once with the program's own Save
''' blast) through Form1's Load Results, in the recombination or the genotyping mode.
''' </summary>
Public Class ResultsWindowTests

    <Fact>
    Public Sub Recombination_run_shows_REC_1_with_GB_donors_and_the_major_donor_bar_and_Save_blast_keeps_them()
        OpenBlastWindow(0)
        Ui.Blast()
        Assert.StartsWith("Blast completed", Ui.Answer())
        Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Assert.Equal("REC_1", Ui.Run(Function() CStr(MyProject.Forms.Form2.ListBox4.SelectedItem)))
        Assert.StartsWith("Query sequence (REC_1 - GA) Sequence size: 1200", Form2Labels().Single(Function(t) t.StartsWith("Query")))
        Dim bars = DonorBars()
        Assert.NotEmpty(bars)
        ' 1000 pixels stand for the 1200 positions of REC_1: its second half starts at 500.
        Assert.All(bars, Sub(b) Assert.StartsWith("Possible donor: GB_", b.Text))
        Assert.All(bars, Sub(b) Assert.True(b.Left >= 400 AndAlso b.Right <= 1001, b.Text & " " & b.Bounds.ToString))
        Dim major = Ui.Run(Function() MyProject.Forms.Form2.Panel13.Controls.Cast(Of Control).Where(Function(c) c.BackColor = Drawing.Color.Magenta).ToArray)
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Panel13.Visible))
        Assert.NotEmpty(major)
        Assert.All(major, Sub(m) Assert.StartsWith("Major donor: GB_", m.Text))
        Assert.All(major, Sub(m) Assert.True(m.Left >= 400, m.Bounds.ToString))

        ' Save blast writes the results through Form1.savedgv; loading the file shows the same spans.
        Dim spans = Ui.Run(Function() MyProject.Forms.Form2.ListBox3.Items.Cast(Of String).ToArray)
        Dim saved = IO.Path.Combine(OutDir("run"), "saved_results.txt")
        Ui.Post(Sub() MyProject.Forms.Form2.Button7.PerformClick())
        Ui.ChooseFile(saved)
        Assert.Equal("File saved", Ui.Answer())
        Assert.StartsWith("Q-ORGANISM" & vbTab & "Q-ACCESSION", IO.File.ReadAllLines(saved)(0))
        LoadResults(0, saved)
        Assert.Equal(spans, Ui.Run(Function() MyProject.Forms.Form2.ListBox3.Items.Cast(Of String).ToArray))
        CloseResults()
    End Sub

    <Fact>
    Public Sub Acceptor_view_shows_positions_and_texts_under_the_mouse_and_right_click_recolours_a_bar()
        LoadResults(0)
        ' The labels are read in the same step as the move, before the real pointer moves anything.
        Assert.Equal("600", Ui.Run(Function()
                                       Raise(MyProject.Forms.Form2.Panel1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 500, 100, 0))
                                       Return MyProject.Forms.Form2.Label2.Text
                                   End Function))
        Dim bar = DonorBars().First
        Dim shown = Ui.Run(Function()
                               Raise(bar, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 5, 0))
                               Return {MyProject.Forms.Form2.Label4.Text, MyProject.Forms.Form2.Label2.Text}
                           End Function)
        Assert.Equal(Ui.Run(Function() bar.Text), shown(0))
        Assert.Equal(CStr(CInt((10 + bar.Left) / (1000 / 1200))), shown(1))
        Ui.Post(Sub() Raise(bar, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 10, 5, 0)))
        ChooseColor(Drawing.Color.Teal)
        Assert.True(Ui.WaitFor(Function() bar.BackColor.ToArgb = Drawing.Color.Teal.ToArgb))
        ' The colour is kept for the bar's acceptor and text, so a redraw uses it again.
        Assert.Equal(Drawing.Color.Teal.ToArgb, Ui.Run(Function() CType(MyProject.Forms.Form2.colorhash("REC_1-" & bar.Text), Drawing.Color).ToArgb))
        CloseResults()
    End Sub

    <Fact>
    Public Sub Search_box_selects_the_typed_acceptor()
        LoadResults(0)
        Ui.Run(Sub()
                   MyProject.Forms.Form2.TextBox2.Text = "rec_1"
                   MyProject.Forms.Form2.Button1.PerformClick()
               End Sub)
        Assert.Equal("REC_1", Ui.Run(Function() CStr(MyProject.Forms.Form2.ListBox4.SelectedItem)))
        Assert.StartsWith("Query sequence (REC_1 - GA)", Form2Labels().Single(Function(t) t.StartsWith("Query")))
        CloseResults()
    End Sub

    <Fact>
    Public Sub Group_filter_lists_GA_and_keeps_only_its_acceptors_until_unchecked()
        LoadResults(0)
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox7.Checked = True)
        Assert.True(Ui.Run(Function() MyProject.Forms.Form11.Visible AndAlso Not MyProject.Forms.Form2.Enabled))
        Assert.Equal({"GA"}, Ui.Run(Function() MyProject.Forms.Form11.ListBox1.Items.Cast(Of String).ToArray))
        Ui.Run(Sub()
                   MyProject.Forms.Form11.ListBox1.SelectedIndex = 0
                   Raise(MyProject.Forms.Form11.ListBox1, "OnClick", EventArgs.Empty)
               End Sub)
        Assert.True(Ui.Run(Function() Not MyProject.Forms.Form11.Visible AndAlso MyProject.Forms.Form2.Enabled))
        Assert.Equal({"REC_1"}, Ui.Run(Function() MyProject.Forms.Form2.ListBox4.Items.Cast(Of String).ToArray))
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox7.Checked = False)
        Assert.Equal({"REC_1"}, Ui.Run(Function() MyProject.Forms.Form2.ListBox4.Items.Cast(Of String).ToArray))
        CloseResults()
    End Sub

    <Fact>
    Public Sub Smart_filter_keeps_the_largest_donors()
        LoadResults(0)
        Dim before = Bars()
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox1.Checked = True)
        Dim kept = Bars()
        Assert.NotEmpty(kept)
        ' Of two overlapping donor fragments only the larger stays, so no kept bar overlaps a wider one.
        For Each a In kept
            Assert.DoesNotContain(kept, Function(b) b.Item2 < a.Item2 + a.Item3 AndAlso a.Item2 < b.Item2 + b.Item3 AndAlso b.Item3 > a.Item3)
        Next
        Dim widest = before.OrderByDescending(Function(b) b.Item3).First
        Assert.Contains(kept, Function(k) k.Item1 = widest.Item1)
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox1.Checked = False)
        Assert.Equal(before.Length, Bars().Length)
        CloseResults()
    End Sub

    ''' <summary>
    ''' The best bitscore filter blasts each donor's segment against the acceptor and keeps the
    ''' donor of the highest score among those that overlap: GC_1 over the whole of REC_1 scores
    ''' 841 bits in its best HSP (24.7 in the next), GB_3 over its first half 484 and GC_3 over
    ''' 500-700 89.7, read as a number whatever the culture.
    ''' </summary>
    <Fact>
    Public Sub Best_bitscore_filter_keeps_the_donor_whose_best_HSP_scores_highest()
        Ui.Start()
        Dim windows As New List(Of String)
        windows.AddRange(Enumerable.Range(0, 11).Select(Function(k) Window("GC_1", k * 100)))
        windows.AddRange(Enumerable.Range(0, 5).Select(Function(k) Window("GB_3", k * 100)))
        windows.Add(Window("GC_3", 500))
        LoadResults(0, WriteResults(OutDir("bitscore"), "results_three_donors.txt", windows))
        Assert.Equal(3, Bars().Length)
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox4.Checked = True)
        Assert.Equal({"Possible donor: GC_1"}, Bars().Select(Function(b) b.Item1.Substring(0, 20)))
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox4.Checked = False)
        Assert.Equal(3, Bars().Length)
        CloseResults()
    End Sub

    <Fact>
    Public Sub Exports_write_the_image_the_results_file_and_one_fasta_file_per_acceptor()
        LoadResults(0)
        ' The image has a folder of its own and goes once read: Mono's file dialog deadlocks when it
        ' closes while it makes thumbnails of the images of the folder it lists.
        Ui.Post(Sub() MyProject.Forms.Form2.Button2.PerformClick())
        Ui.ChooseFile(IO.Path.Combine(OutDir("image"), "Results.png"))
        ' Saved as PNG under the chosen name; the bars and the legend are on it.
        Dim image = IO.Path.Combine(Ui.Work, "image", "Results.png")
        Assert.True(Ui.WaitFor(Function() IO.File.Exists(image)))
        Ui.Settle()
        Assert.Equal({&H89, &H50, &H4E, &H47}, IO.File.ReadAllBytes(image).Take(4).Select(Function(b) CInt(b)))
        Using bmp As New Drawing.Bitmap(image)
            Dim dark = 0
            For x = 0 To bmp.Width - 1 Step 3
                For y = 0 To bmp.Height - 1 Step 3
                    If bmp.GetPixel(x, y).GetBrightness < 0.8 Then dark += 1
                Next
            Next
            Assert.True(bmp.Width > 1000 AndAlso dark > 100, bmp.Size.ToString & " " & dark)
        End Using
        IO.File.Delete(image)

        Dim dir = OutDir("exports")
        Dim results = IO.Path.Combine(dir, "results_copy.txt")
        Ui.Post(Sub() MyProject.Forms.Form2.Button7.PerformClick())
        Ui.ChooseFile(results)
        Assert.Equal("File saved", Ui.Answer())
        Assert.Contains("<MAJOR_DONORS>", IO.File.ReadAllLines(results))
        ' Cancel in the next Save blast saves nothing, though the dialog still holds that name.
        IO.File.WriteAllText(results, "kept")
        Ui.Post(Sub() MyProject.Forms.Form2.Button7.PerformClick())
        Ui.ChooseFile(Nothing)
        Assert.Null(Ui.Answer(seconds:=3))
        Assert.Equal("kept", IO.File.ReadAllText(results))

        Ui.Post(Sub() MyProject.Forms.Form2.Button14.PerformClick())
        Assert.StartsWith("Whould you like to include the evolutionary group", Ui.Answer("No"))
        Ui.ChooseFile(dir)
        Dim fasta = IO.Path.Combine(dir, "REC_1.fasta")
        Assert.True(Ui.WaitFor(Function() IO.File.Exists(fasta)))
        Ui.Settle()
        Dim heads = IO.File.ReadAllLines(fasta).Where(Function(l) l.StartsWith(">")).ToArray
        Assert.Equal(">REC_1_Q", heads(0))
        ' The major donor (_MD) is known after a run; a loaded file gives only the donors (_D).
        Assert.All(heads.Skip(1), Sub(h) Assert.Matches("^>GB_\d_(MD|D)$", h))
        Assert.True(heads.Length > 2)
        Assert.Single(IO.Directory.GetFiles(dir, "*.fasta"))
        CloseResults()
    End Sub

    ''' <summary>
    ''' Export with the evolutionary groups after a run in which GB_2 and GB_3 belong to a group GD
    ''' of their own: the major donor GB_1 is headed with its own group, each donor with its own.
    ''' </summary>
    <Fact>
    Public Sub Export_with_groups_heads_the_major_donor_with_its_own_group()
        Ui.Start()
        Dim dir = OutDir("taxonomy")
        Dim groups = IO.Path.Combine(dir, "groups_gd.txt")
        IO.File.WriteAllLines(groups, IO.File.ReadAllLines(IO.Path.Combine(Ui.Data, "groups.txt")).Select(Function(l) If(l.StartsWith("GB_1"), l, l.Replace(vbTab & "GB", vbTab & "GD"))))
        OpenBlastWindow(0, groups:=groups)
        Ui.Blast()
        Assert.StartsWith("Blast completed", Ui.Answer())
        Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Assert.Equal("GB_1", Ui.Run(Function() CStr(MyProject.Forms.Form1.major_donor_hash("REC_1"))))
        Ui.Post(Sub() MyProject.Forms.Form2.Button14.PerformClick())
        Ui.Answer("Yes")
        Ui.ChooseFile(dir)
        Dim fasta = IO.Path.Combine(dir, "REC_1.fasta")
        Assert.True(Ui.WaitFor(Function() IO.File.Exists(fasta)))
        Ui.Settle()
        Dim heads = IO.File.ReadAllLines(fasta).Where(Function(l) l.StartsWith(">")).ToArray
        Assert.Equal({">REC_1_GA_Q", ">GB_1_GB_MD"}, heads.Take(2))
        Assert.All(heads.Skip(2), Sub(h) Assert.Matches("^>GB_[23]_GD_D$", h))
        CloseResults()
    End Sub

    <Fact>
    Public Sub Genotyping_box_shows_group_coverage_and_saves_a_groups_file_that_Form1_reads_back()
        LoadResults(1)
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Panel12.Visible))
        Assert.Equal("Query List", Ui.Run(Function() MyProject.Forms.Form2.Label13.Text))
        ' GB donors cover 600-1200 of the 1200 positions of REC_1.
        Assert.Equal("50% GB", Ui.Run(Function() CStr(MyProject.Forms.Form2.ListBox8.Items(0))))
        Dim file = IO.Path.Combine(OutDir("genotyping"), "query_evolutionary_groups.txt")
        Ui.Post(Sub() MyProject.Forms.Form2.Button5.PerformClick())
        Ui.ChooseFile(file)
        Assert.True(Ui.WaitFor(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllLines(file).Length = 1))
        Assert.Equal({"REC_1" & vbTab & "GB"}, IO.File.ReadAllLines(file))
        CloseResults()
        ' The main menu's groups file button loads it as an evolutionary groups file.
        Ui.Run(Sub() MyProject.Forms.Form8.RadioButton2.Checked = True)
        Ui.Post(Sub() MyProject.Forms.Form8.Button8.PerformClick())
        Ui.ChooseFile(file)
        Assert.StartsWith("Successfully loaded", Ui.Answer())
        Assert.Equal("GB", Ui.Run(Function() CStr(MyProject.Forms.Form1.genbankexp_hash("REC_1"))))
    End Sub

    ''' <summary>
    ''' A group's coverage is the length of its spans, merged where they overlap: GB over 0-200 and
    ''' 600-800, GC over 200-600 and, inside it, 300-500. Both cover 400 of the 1200 positions, and
    ''' both are listed.
    ''' </summary>
    <Fact>
    Public Sub Genotyping_box_counts_the_spans_of_a_group_without_their_gaps_and_lists_groups_of_equal_coverage()
        Ui.Start()
        Dim windows = {Window("GB_1", 600), Window("GB_2", 0), Window("GC_1", 200), Window("GC_1", 300), Window("GC_1", 400), Window("GC_2", 300)}
        LoadResults(1, WriteResults(OutDir("genotyping_spans"), "results_two_groups.txt", windows))
        Assert.Equal({"33% GB", "33% GC"}, Ui.Run(Function() MyProject.Forms.Form2.ListBox8.Items.Cast(Of String).OrderBy(Function(t) t).ToArray))
        CloseResults()
    End Sub

    <Fact>
    Public Sub Annotation_editor_loads_draws_searches_and_saves_the_drawn_annotation()
        LoadResults(0)
        ShowTab(2)
        Ui.Post(Sub() MyProject.Forms.Form2.Button9.PerformClick())
        Ui.ChooseFile(Ui.Copy("annotation.txt"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.DataGridView1.Rows.Count = 3))
        Ui.Run(Sub() MyProject.Forms.Form2.Button12.PerformClick())
        Dim motifs = Ui.Run(Function() MyProject.Forms.Form2.Panel3.Controls.Cast(Of Control).Where(Function(c) c.Text.StartsWith("Region_")).ToDictionary(Function(c) c.Text, Function(c) c.Bounds))
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Panel3.Visible AndAlso MyProject.Forms.Form2.Button23.Visible))
        ' Positions 1-100 and 600-700 of REC_1, 1000 pixels for 1200 positions.
        Assert.InRange(motifs("Region_1").Left, 0, 1)
        Assert.InRange(motifs("Region_2").Left, 498, 500)
        Assert.InRange(motifs("Region_2").Width, 82, 85)

        Dim dir = OutDir("annotation")
        Ui.Post(Sub() MyProject.Forms.Form2.Button23.PerformClick())
        Ui.ChooseFile(IO.Path.Combine(dir, "Annotation.png"))
        Assert.True(Ui.WaitFor(Function() IO.File.Exists(IO.Path.Combine(dir, "Annotation.png"))))
        Ui.Settle()
        IO.File.Delete(IO.Path.Combine(dir, "Annotation.png"))
        ' The smart filter rebuilds the drawing's copy of the plot; back on this tab by the keyboard
        ' (no click on the tab strip), Save image saves that copy and ends.
        ShowTab(0)
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox1.Checked = True)
        Ui.Run(Sub() MyProject.Forms.Form2.TabControl1.SelectedIndex = 2)
        Ui.Post(Sub() MyProject.Forms.Form2.Button23.PerformClick())
        Ui.ChooseFile(IO.Path.Combine(dir, "Filtered.png"))
        Assert.True(Ui.WaitFor(Function() IO.File.Exists(IO.Path.Combine(dir, "Filtered.png"))))
        Ui.Settle()
        Ui.Finish()
        IO.File.Delete(IO.Path.Combine(dir, "Filtered.png"))

        ' Show Data brings back the grid and the search row with its "Column to search:" caption.
        Ui.Run(Sub() MyProject.Forms.Form2.Button13.PerformClick())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.DataGridView1.Visible AndAlso MyProject.Forms.Form2.Button12.Visible AndAlso MyProject.Forms.Form2.Label17.Visible))
        Ui.Run(Sub()
                   MyProject.Forms.Form2.ComboBox3.SelectedIndex = 4
                   MyProject.Forms.Form2.TextBox3.Text = "Region_2"
                   MyProject.Forms.Form2.Button10.PerformClick()
               End Sub)
        Assert.Equal(1, Ui.Run(Function() MyProject.Forms.Form2.DataGridView1.CurrentCell.RowIndex))
        Ui.Run(Sub() MyProject.Forms.Form2.TextBox3.Text = "Region_9")
        Ui.Post(Sub() MyProject.Forms.Form2.Button10.PerformClick())
        Assert.Equal("Region_9 not found in Comments field", Ui.Answer())
        ShowTab(0)
        CloseResults()
    End Sub

    ''' <summary>
    ''' A reference with gap columns (a query file of aligned sequences): REC_1 with ten gaps after
    ''' its position 600, so Region_2 (600-700) spans columns 599 to 709 of 1210.
    ''' </summary>
    <Fact>
    Public Sub Annotation_bar_on_a_gapped_reference_starts_at_the_column_of_its_first_position()
        Ui.Start()
        Dim seqs = IO.File.ReadAllLines(IO.Path.Combine(Ui.Data, "query.fasta"))
        seqs(1) = seqs(1).Insert(600, New String("-"c, 10))
        Dim query = IO.Path.Combine(OutDir("gapped"), "query_gapped.fasta")
        IO.File.WriteAllLines(query, seqs)
        LoadResults(0, query:=query)
        ShowTab(2)
        Ui.Post(Sub() MyProject.Forms.Form2.Button9.PerformClick())
        Ui.ChooseFile(Ui.Copy("annotation.txt"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.DataGridView1.Rows.Count = 3))
        Ui.Run(Sub() MyProject.Forms.Form2.Button12.PerformClick())
        Dim region = Ui.Run(Function() MyProject.Forms.Form2.Panel3.Controls.Cast(Of Control).Single(Function(c) c.Text = "Region_2").Bounds)
        Assert.InRange(region.Left, 494, 496)
        Assert.InRange(region.Width, 90, 92)
        ShowTab(0)
        CloseResults()
    End Sub

    <Fact>
    Public Sub Show_results_merges_windows_that_overlap_into_one_span_per_donor_run()
        ' Each window of the loaded file is 200 long; windows of one donor that start at or before
        ' the end of the window before merge, a missing window splits the span.
        Dim rows = IO.File.ReadAllLines(IO.Path.Combine(Ui.Data, "results.txt")).ToList
        LoadResults(0)
        Dim spans = Ui.Run(Function() MyProject.Forms.Form2.ListBox3.Items.Cast(Of String).ToArray)
        For Each sp In spans
            Dim f = sp.Split(" "c)
            Assert.Equal(CInt(f(3)) - CInt(f(2)), CInt(f(4)))
            Assert.Equal(0, (CInt(f(4)) - 200) Mod 100)
        Next
        CloseResults()
        ' The longest span, then the same file without its second and third windows: the first
        ' window ends before the fourth starts.
        Dim longest = spans.Select(Function(x) x.Split(" "c)).OrderByDescending(Function(f) CInt(f(4))).First
        Assert.True(CInt(longest(4)) >= 500, String.Join(" ", longest))
        For Each wstart In {CInt(longest(2)) + 100, CInt(longest(2)) + 200}
            Dim cut = rows.FindIndex(Function(l) l.Split(vbTab(0)).Length > 3 AndAlso l.Split(vbTab(0))(1) = longest(0) & "---" & wstart & "-->" & (wstart + 200) AndAlso l.Split(vbTab(0))(3) = longest(1))
            Assert.True(cut > 0)
            rows.RemoveAt(cut)
        Next
        Dim file = IO.Path.Combine(OutDir("spans"), "results_cut.txt")
        IO.File.WriteAllLines(file, rows)
        LoadResults(0, file)
        spans = Ui.Run(Function() MyProject.Forms.Form2.ListBox3.Items.Cast(Of String).ToArray)
        Assert.DoesNotContain(String.Join(" ", longest), spans)
        Assert.Contains(longest(0) & " " & longest(1) & " " & longest(2) & " " & (CInt(longest(2)) + 200) & " 200", spans)
        Assert.Contains(longest(0) & " " & longest(1) & " " & (CInt(longest(2)) + 300) & " " & longest(3) & " " & (CInt(longest(3)) - CInt(longest(2)) - 300), spans)
        CloseResults()
    End Sub

    <Fact>
    Public Sub Annotation_grid_checks_numbers_ids_empty_cells_and_ranges()
        LoadResults(0)
        ShowTab(2)
        Dim grid = Ui.Run(Function() MyProject.Forms.Form2.DataGridView1)
        Ui.Run(Sub()
                   grid.Rows.Clear()
                   grid.Rows.Add({"REC_1", "A1", "1x", "100", "Region_1", "REC_1"})
               End Sub)
        ' Motif Start and Motif End take digits only; anything else is cleared.
        Ui.Post(Sub() Raise(grid, "OnCellEndEdit", New DataGridViewCellEventArgs(2, 0)))
        Assert.Equal("Please enter a valid number value.", Ui.Answer())
        Ui.Finish()
        Assert.Equal("", Ui.Run(Function() CStr(grid.Item(2, 0).Value)))
        Ui.Post(Sub() MyProject.Forms.Form2.Button12.PerformClick())
        Assert.Equal("Motif Start field is empty at row: 1", Ui.Answer())
        Ui.Run(Sub()
                   grid.Item(2, 0).Value = "1"
                   grid.Item(0, 0).Value = "NOPE"
               End Sub)
        Ui.Post(Sub() MyProject.Forms.Form2.Button12.PerformClick())
        Assert.Equal("The ID NOPE is not valid", Ui.Answer())
        Ui.Run(Sub()
                   grid.Item(0, 0).Value = "REC_1"
                   grid.Item(3, 0).Value = "5000"
               End Sub)
        Ui.Post(Sub() MyProject.Forms.Form2.Button12.PerformClick())
        Assert.Equal("End position 5000 out of range for sequence: REC_1", Ui.Answer())
        Ui.Finish()
        Assert.False(Ui.Run(Function() MyProject.Forms.Form2.Panel3.Visible))
        ShowTab(0)
        CloseResults()
    End Sub

    <Fact>
    Public Sub Query_of_a_unique_group_shows_the_misidentification_warning()
        Dim rows = IO.File.ReadAllLines(IO.Path.Combine(Ui.Data, "results.txt")).ToList
        rows.Insert(rows.IndexOf("<WINDOW_STEP>"), "<WARNINGS>")
        rows.Insert(rows.IndexOf("<WINDOW_STEP>"), "REC_1" & vbTab & "GA")
        Dim file = IO.Path.Combine(OutDir("warnings"), "results_warning.txt")
        IO.File.WriteAllLines(file, rows)
        LoadResults(0, file)
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Label18.Visible AndAlso MyProject.Forms.Form2.Label18.BackColor = Drawing.Color.Red))
        Assert.Equal("WARNING:" & vbNewLine & "Possible Misidentification", Ui.Run(Function() MyProject.Forms.Form2.Label18.Text))
        CloseResults()
        LoadResults(0)
        Assert.False(Ui.Run(Function() MyProject.Forms.Form2.Label18.Visible))
        CloseResults()
    End Sub

    ''' <summary>
    ''' The main menu with query, database and groups file chosen (those of tests/data unless a query
    ''' or groups file is given), then its run button, which opens Form1 in the given mode (0
    ''' recombination, 1 genotyping). A Results window left from an earlier test is closed first, as
    ''' a user closes it.
    ''' </summary>
    Private Shared Sub OpenBlastWindow(mode As Integer, Optional query As String = Nothing, Optional groups As String = Nothing)
        Ui.WaitFor(Function() MyProject.Forms.Form15.Visible OrElse MyProject.Forms.Form8.Visible, 10)
        Ui.Run(Sub()
                   For Each f In Application.OpenForms.OfType(Of WindowsApplication1.Form2).ToList
                       f.Close()
                   Next
                   If MyProject.Forms.Form15.Visible Then MyProject.Forms.Form15.Button2.PerformClick()
                   MyProject.Forms.Form8.Show()
               End Sub)
        Ui.Run(Sub() MyProject.Forms.Form8.RadioButton2.Checked = True)
        ' Form1 picks every input file with one dialog: each pick is over before the next starts.
        If query Is Nothing Then query = Ui.Copy("query.fasta")
        Ui.Post(Sub() MyProject.Forms.Form8.Button4.PerformClick())
        Ui.ChooseFile(query)
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label21.Text = query))
        Dim database = Ui.Copy("database.fasta")
        Threading.Thread.Sleep(500)
        Ui.Post(Sub() MyProject.Forms.Form8.Button5.PerformClick())
        Ui.ChooseFile(database)
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label22.Text = database))
        Threading.Thread.Sleep(500)
        Ui.Post(Sub() MyProject.Forms.Form8.Button8.PerformClick())
        Ui.ChooseFile(If(groups, Ui.Copy(If(mode = 0, "groups.txt", "db_groups.txt"))))
        Assert.StartsWith("Successfully loaded", Ui.Answer())
        If mode = 0 Then Ui.Run(Sub() MyProject.Forms.Form8.RadioButton1.Checked = True)
        Ui.Run(Sub() MyProject.Forms.Form8.Button7.PerformClick())
    End Sub

    ''' <summary>Form1's Load Results with a results file of tests/data; Form2 shows it.</summary>
    Private Shared Sub LoadResults(mode As Integer, Optional file As String = Nothing, Optional query As String = Nothing)
        OpenBlastWindow(mode, query)
        If file Is Nothing Then file = "results.txt"
        Dim path As String = If(IO.Path.IsPathRooted(file), file, Ui.Copy(file))
        Ui.Post(Sub() MyProject.Forms.Form1.Button13.PerformClick())
        Ui.ChooseFile(path)
        If mode = 0 Then Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.Visible AndAlso MyProject.Forms.Form2.ListBox4.SelectedIndex = 0))
    End Sub

    ''' <summary>Hides the run's windows and shows the main menu again.</summary>
    Private Shared Sub CloseResults()
        Ui.Run(Sub()
                   MyProject.Forms.Form2.Close()
                   MyProject.Forms.Form1.Hide()
                   MyProject.Forms.Form8.Show()
               End Sub)
    End Sub

    ''' <summary>Raises a control's event as the mouse or keyboard would (OnClick, OnMouseMove...).</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        c.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>Answers the colour dialog with a colour (the program's ColorDialog runs modal).</summary>
    Private Shared Sub ChooseColor(c As Drawing.Color)
        Dim dlg As Form = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   dlg = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType.Name = "DialogForm" AndAlso f.Visible)
                                   Return dlg IsNot Nothing
                               End Function, 30))
        Ui.Run(Sub()
                   Dim owner As ColorDialog = CType(dlg.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), ColorDialog)
                   owner.Color = c
                   dlg.DialogResult = DialogResult.OK
               End Sub)
    End Sub

    ''' <summary>A click on a tab of the options panel (Form2 acts on the tab strip's Click).</summary>
    Private Shared Sub ShowTab(index As Integer)
        Ui.Run(Sub()
                   MyProject.Forms.Form2.TabControl1.SelectedIndex = index
                   Raise(MyProject.Forms.Form2.TabControl1, "OnClick", EventArgs.Empty)
               End Sub)
    End Sub

    Private Shared Function Form2Labels() As String()
        Return Ui.Run(Function() MyProject.Forms.Form2.Panel1.Controls.Cast(Of Control).Where(Function(c) c.Name <> "Label3").Select(Function(c) c.Text).ToArray)
    End Function

    ''' <summary>Text, Left and Width of each donor bar.</summary>
    Private Shared Function Bars() As Tuple(Of String, Integer, Integer)()
        Return Ui.Run(Function() DonorBars().Select(Function(b) Tuple.Create(b.Text, b.Left, b.Width)).ToArray)
    End Function

    Private Shared Function DonorBars() As Label()
        Return Ui.Run(Function() MyProject.Forms.Form2.Panel1.Controls.OfType(Of Label).Where(Function(c) c.Text.StartsWith("Possible donor: ")).ToArray)
    End Function

    ''' <summary>A row of REC_1's window start..start+200 with this donor, as results.txt's first row.</summary>
    Private Shared Function Window(donor As String, start As Integer) As String
        Dim fields = IO.File.ReadAllLines(IO.Path.Combine(Ui.Data, "results.txt"))(1).Split(vbTab(0))
        fields(1) = "REC_1---" & start & "-->" & (start + 200)
        fields(2) = donor.Substring(0, 2)
        fields(3) = donor
        Return String.Join(vbTab, fields)
    End Function

    ''' <summary>A results file in folder holding results.txt's header, these rows and empty sections.</summary>
    Private Shared Function WriteResults(folder As String, name As String, windows As IEnumerable(Of String)) As String
        Dim file = IO.Path.Combine(folder, name)
        Dim lines As New List(Of String) From {IO.File.ReadAllLines(IO.Path.Combine(Ui.Data, "results.txt"))(0)}
        lines.AddRange(windows)
        lines.AddRange({"<WINDOW_STEP>", "200" & vbTab & "100", "<MAJOR_DONORS>"})
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    Private Shared Function OutDir(name As String) As String
        Dim d As String = IO.Path.Combine(Ui.Work, name)
        If IO.Directory.Exists(d) Then IO.Directory.Delete(d, True)
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

End Class
