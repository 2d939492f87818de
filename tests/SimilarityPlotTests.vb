Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting
Imports WindowsApplication1.My

''' <summary>
''' The similarity plots as a user makes them: from the results window (Similarity Plot tab, Form3,
''' the plot window, the Annotation editor tab) and from the main menu's Similarity Plot Analysis
''' (Form7, Form6, Form9); then the scoring rules, the window positions and a MUSCLE-aligned run.
''' tests/data/simplot.fasta holds four aligned sequences of 40 columns: Q (a gap at column 25),
''' SAME (= Q), ONE (Q with a mismatch at column 3) and GAP (Q with a gap at 12, a mismatch at 15
''' and Q's gap at 25); unaligned.fasta holds Q and Q without three bases.
''' </summary>
Public Class SimilarityPlotTests

    ''' <summary>
    ''' Main menu → Similarity Plot Analysis with this query file → Form7. Another test may have
    ''' left a hidden Form7 and Form9 behind; they go as "Go back to main menu" makes Form7 go.
    ''' </summary>
    Private Shared Sub OpenForm7(queryfile As String)
        Ui.Run(Sub()
                   For Each f In Application.OpenForms.OfType(Of WindowsApplication1.Form9).ToList
                       f.Dispose()
                   Next
                   MyProject.Forms.Form7.Dispose()
               End Sub)
        Ui.OpenMenu()
        Ui.Run(Sub() MyProject.Forms.Form8.RadioButton3.Checked = True)
        Ui.Post(Sub() MyProject.Forms.Form8.Button4.PerformClick())
        Ui.ChooseFile(queryfile)
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label21.Text = queryfile))
        Ui.Run(Sub() MyProject.Forms.Form8.Button7.PerformClick())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form7.Visible))
    End Sub

    ''' <summary>Form7: OK, the query, Step and Window, then Create Similarity Plot (its prompts are answered by the caller).</summary>
    Private Shared Sub StartForm7Plot(query As String, stepsize As String, window As String, Optional ignoregaps As Boolean = False)
        Ui.Run(Sub()
                   Dim f = MyProject.Forms.Form7
                   f.Button6.PerformClick()
                   f.ComboBox1.SelectedItem = query
                   f.TextBox5.Text = stepsize
                   f.TextBox6.Text = window
                   f.CheckBox3.Checked = ignoregaps
               End Sub)
        Ui.Post(Sub() MyProject.Forms.Form7.Button3.PerformClick())
    End Sub

    ''' <summary>Each line of a chart by its legend text, as "x=y" pairs (y rounded to 2 places).</summary>
    Private Shared Function Lines(getchart As Func(Of Chart)) As Dictionary(Of String, String)
        Return Ui.Run(Function()
                          Dim d As New Dictionary(Of String, String)
                          For Each s As Series In getchart().Series
                              d(s.LegendText) = String.Join(" ", s.Points.Select(Function(p) p.XValue & "=" & Math.Round(p.YValues(0), 2)))
                          Next
                          Return d
                      End Function)
    End Function

    Private Shared Function Form6Lines() As Dictionary(Of String, String)
        Return Lines(Function() MyProject.Forms.Form6.Chart1)
    End Function

    ''' <summary>The mean of a line's values over windows whose middle lies in [from, to).</summary>
    Private Shared Function Mean(points As String, from As Double, [to] As Double) As Double
        Return points.Split(" "c).Select(Function(p) p.Split("="c)) _
            .Where(Function(p) CDbl(p(0)) >= from And CDbl(p(0)) < [to]).Average(Function(p) CDbl(p(1)))
    End Function

    ''' <summary>
    ''' A new folder for one saved image: Mono's file dialog deadlocks when it closes while it makes
    ''' thumbnails of the images of the folder it lists, so no dialog lists an image saved before
    ''' (ColouredPixels deletes the image it has read).
    ''' </summary>
    Private Shared Function ImagePath(name As String) As String
        Dim folder As String = Path.Combine(Ui.Work, "images", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name)
    End Function

    ''' <summary>How many pixels of an image are neither white, black nor grey.</summary>
    Private Shared Function ColouredPixels(file As String) As Integer
        Ui.Settle()
        Dim n As Integer
        Using b As New Bitmap(file)
            n = ColouredPixels(b)
        End Using
        IO.File.Delete(file)
        Return n
    End Function

    Private Shared Function ColouredPixels(b As Bitmap) As Integer
        Dim n As Integer = 0
        For x = 0 To b.Width - 1 Step 2
            For y = 0 To b.Height - 1 Step 2
                Dim c As Color = b.GetPixel(x, y)
                If Math.Max(Math.Abs(CInt(c.R) - c.G), Math.Abs(CInt(c.G) - c.B)) > 40 Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>Hides the plot windows and Form9, closes Form7 with "Go back to main menu".</summary>
    Private Shared Sub CloseForm7()
        Ui.Run(Sub()
                   MyProject.Forms.Form7.Button1.PerformClick()
                   MyProject.Forms.Form6.Hide()
                   MyProject.Forms.Form9.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub Similarity_Plot_Analysis_plots_REC_1_against_the_groups_with_annotation_and_saves_the_image()
        ' The query file of this analysis: query.fasta plus database.fasta.
        Ui.Start()
        Dim all As String = Path.Combine(Ui.Work, "all.fasta")
        File.WriteAllText(all, File.ReadAllText(Path.Combine(Ui.Data, "query.fasta")) & File.ReadAllText(Path.Combine(Ui.Data, "database.fasta")))
        OpenForm7(all)
        Assert.Equal(12, Ui.Run(Function() MyProject.Forms.Form7.CheckedListBox1.CheckedItems.Count))
        ' Search, Deselect all, then REC_1 and one sequence of each group.
        Ui.Run(Sub()
                   Dim f = MyProject.Forms.Form7
                   f.TextBox1.Text = "GB_2"
                   Assert.Equal("GB_2", f.CheckedListBox1.SelectedItem)
                   f.Button4.PerformClick()
                   For Each id In {"REC_1", "GA_1", "GB_1", "GC_1"}
                       f.CheckedListBox1.SetItemChecked(f.CheckedListBox1.Items.IndexOf(id), True)
                   Next
               End Sub)
        StartForm7Plot("REC_1", "20", "200")
        Assert.StartsWith("Sequences have the same length", Ui.Answer("Yes"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form6.Visible AndAlso MyProject.Forms.Form6.Chart1.Series.Count = 3))
        Dim plot = Form6Lines()
        Assert.Equal({"GA_1", "GB_1", "GC_1"}, plot.Keys.OrderBy(Function(k) k).ToArray)
        ' REC_1 is GA-like in its first half and GB-like in its second.
        Assert.True(Mean(plot("GA_1"), 0, 500) > Mean(plot("GB_1"), 0, 500) + 5)
        Assert.True(Mean(plot("GB_1"), 700, 1200) > Mean(plot("GA_1"), 700, 1200) + 5)
        Assert.Equal("REC_1", Ui.Run(Function() MyProject.Forms.Form6.Text))
        ' The legend: a name label and a "----" swatch of the line's colour per line.
        Assert.Equal(6, Ui.Run(Function() MyProject.Forms.Form6.SplitContainer1.Panel2.Controls.Count))
        ' A left click on a line's swatch hides that line, a second one shows it again.
        Dim swatch As Func(Of Label) = Function() CType(MyProject.Forms.Form6.SplitContainer1.Panel2.Controls("1"), Label)
        Ui.Run(Sub() Click(swatch(), MouseButtons.Left, 5, 5))
        Assert.Equal(Color.Transparent, Ui.Run(Function() MyProject.Forms.Form6.Chart1.Series(1).Color))
        Ui.Run(Sub() Click(swatch(), MouseButtons.Left, 5, 5))
        Assert.Equal(Ui.Run(Function() swatch().ForeColor), Ui.Run(Function() MyProject.Forms.Form6.Chart1.Series(1).Color))

        ' Save Image writes the window with its lines.
        Dim saved As String = ImagePath("form6.png")
        Ui.Post(Sub() CType(MyProject.Forms.Form6.Controls("svbtn"), Button).PerformClick())
        Ui.ChooseFile(saved)
        Assert.True(Ui.WaitFor(Function() File.Exists(saved)))
        Assert.True(ColouredPixels(saved) > 100)

        ' Annotation → Form9: two regions on REC_1, Preview, then pinned on the plot.
        Ui.Run(Sub()
                   MyProject.Forms.Form7.Button5.PerformClick()
                   Dim g = MyProject.Forms.Form9.DataGridView1
                   g.Rows.Add("REC_1", "A1", "1", "100", "Region_1", "REC_1")
                   g.Rows.Add("REC_1", "A2", "600", "700", "Region_2", "REC_1")
                   MyProject.Forms.Form9.Button12.PerformClick()
               End Sub)
        Assert.True(Ui.Run(Function() MyProject.Forms.Form9.Panel1.Controls.ContainsKey("headlabel")))
        Ui.Run(Sub() MyProject.Forms.Form9.Button11.PerformClick())
        Dim pinned = Ui.Run(Function() MyProject.Forms.Form6.Controls("respanel"))
        Assert.NotNull(pinned)
        Assert.True(Ui.Run(Function() ColouredPixels(CType(CType(pinned.Controls(0), PictureBox).Image, Bitmap))) > 10)

        ' Save simplot image (Form9) writes the chosen name (the dialog adds ".png").
        Ui.Post(Sub() MyProject.Forms.Form9.Button1.PerformClick())
        Dim simplot9 As String = ImagePath("simplot9")
        Ui.ChooseFile(simplot9)
        Assert.True(Ui.WaitFor(Function() File.Exists(simplot9 & ".png")))
        Assert.True(ColouredPixels(Directory.GetFiles(Path.GetDirectoryName(simplot9)).Single) > 100)
        CloseForm7()
        Assert.True(Ui.Run(Function() MyProject.Forms.Form8.Visible))
    End Sub

    ''' <summary>Create Similarity Plot on simplot.fasta (query Q), answering No to the alignment prompt.</summary>
    Private Shared Function PlotSimplot(stepsize As String, window As String, Optional ignoregaps As Boolean = False) As Dictionary(Of String, String)
        StartForm7Plot("Q", stepsize, window, ignoregaps)
        Assert.StartsWith("Sequences have the same length", Ui.Answer("No"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form6.Visible AndAlso MyProject.Forms.Form6.Chart1.Series.Count = 3))
        Return Form6Lines()
    End Function

    <Fact>
    Public Sub Scoring_counts_identical_columns_per_window_and_follows_the_gap_options()
        Ui.Start()
        OpenForm7(Ui.Copy("simplot.fasta"))
        Dim plot = PlotSimplot("10", "10")
        ' Identical sequences give 100 in every window, one mismatch in a window of 10 gives 90.
        ' A gap against a gap (column 25) leaves the column out: 9 of 9.
        Assert.Equal("5=100 15=100 25=100", plot("SAME"))
        Assert.Equal("5=90 15=100 25=100", plot("ONE"))
        ' Gap against a base scores as a mismatch (Form9's default): 8 of 10.
        Assert.Equal("5=100 15=80 25=100", plot("GAP"))
        ' Gap vs Non-Gap scored as a match: 9 of 10.
        Ui.Run(Sub()
                   MyProject.Forms.Form7.Button5.PerformClick()
                   MyProject.Forms.Form9.RadioButton6.Checked = True
               End Sub)
        Assert.Equal("5=100 15=90 25=100", PlotSimplot("10", "10")("GAP"))
        Ui.Run(Sub() MyProject.Forms.Form9.RadioButton5.Checked = True)
        ' Ignore Gaps leaves out every column with a gap: 8 of 9.
        Assert.Equal("5=100 15=88.89 25=100", PlotSimplot("10", "10", True)("GAP"))
        CloseForm7()
    End Sub

    ''' <summary>Form9's Preview after "No" draws its rows on the sequences as they were plotted.</summary>
    <Fact>
    Public Sub Annotation_preview_draws_the_rows_of_sequences_plotted_without_MUSCLE()
        Ui.Start()
        OpenForm7(Ui.Copy("simplot.fasta"))
        PlotSimplot("10", "10")
        ' A row without its reference sequence is refused with a message.
        Ui.Run(Sub()
                   MyProject.Forms.Form7.Button5.PerformClick()
                   MyProject.Forms.Form9.DataGridView1.Rows.Add("Q", "A1", "1", "10", "Region_1")
               End Sub)
        Ui.Post(Sub() MyProject.Forms.Form9.Button12.PerformClick())
        Assert.Equal("Sequence to use as reference point field is empty at row: 1", Ui.Answer())
        Ui.Run(Sub()
                   MyProject.Forms.Form9.DataGridView1.Item(5, 0).Value = "Q"
                   MyProject.Forms.Form9.Button12.PerformClick()
               End Sub)
        Assert.Equal(1000, Ui.Run(Function() MyProject.Forms.Form9.Panel1.Controls("headlabel").Width))
        CloseForm7()
    End Sub

    <Fact>
    Public Sub Windows_start_every_step_and_one_ending_at_the_sequence_end_is_not_plotted()
        Ui.Start()
        OpenForm7(Ui.Copy("simplot.fasta"))
        ' Starts 0, 5 ... 25 (a window of 10 from 30 would end at 40, the length): x is the middle.
        Assert.Equal("5=90 10=100 15=100 20=100 25=100 30=100", PlotSimplot("5", "10")("ONE"))
        Assert.Equal("0 40", Ui.Run(Function() MyProject.Forms.Form6.Chart1.ChartAreas(0).AxisX.Minimum & " " & MyProject.Forms.Form6.Chart1.ChartAreas(0).AxisX.Maximum))
        CloseForm7()
    End Sub

    <Fact>
    Public Sub A_step_of_0_or_an_empty_window_asks_for_a_valid_number_and_plots_nothing()
        Ui.Start()
        OpenForm7(Ui.Copy("simplot.fasta"))
        StartForm7Plot("Q", "0", "10")
        Assert.Equal("Please enter a valid number", Ui.Answer())
        StartForm7Plot("Q", "10", "")
        Assert.Equal("Please enter a valid number", Ui.Answer())
        Assert.False(Ui.Run(Function() MyProject.Forms.Form6.Visible))
        CloseForm7()
    End Sub

    <Fact>
    Public Sub Sequences_of_different_lengths_are_aligned_with_MUSCLE_before_plotting()
        Ui.Start()
        OpenForm7(Ui.Copy("unaligned.fasta"))
        StartForm7Plot("Q", "10", "10")
        Assert.StartsWith("Sequences have different lengths", Ui.Answer("No"))
        Assert.Equal("Please ensure that your input file contains aligned sequences", Ui.Answer())
        Assert.False(Ui.Run(Function() MyProject.Forms.Form6.Visible))
        StartForm7Plot("Q", "10", "10")
        Assert.StartsWith("Sequences have different lengths", Ui.Answer("Yes"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form6.Visible AndAlso MyProject.Forms.Form6.Chart1.Series.Count = 1))
        ' DEL lacks three bases of Q's second window: MUSCLE puts three gaps there.
        Assert.Equal("5=100 15=70 25=100", Form6Lines()("DEL"))
        Assert.Equal("TTTCCTCATGCAA---AAAACCATGTCCGTAATGTAGGCG", Ui.Run(Function() CStr(MyProject.Forms.Form7.muscled("DEL"))))
        CloseForm7()
    End Sub

    <Fact>
    Public Sub After_No_to_MUSCLE_for_different_lengths_a_plot_of_equal_lengths_asks_and_draws_its_lines()
        Ui.Start()
        Dim mixed As String = Path.Combine(Ui.Work, "mixed.fasta")
        File.WriteAllText(mixed, File.ReadAllText(Path.Combine(Ui.Data, "simplot.fasta")) & String.Join(vbLf, File.ReadAllLines(Path.Combine(Ui.Data, "unaligned.fasta")).Skip(2)) & vbLf)
        OpenForm7(mixed)
        StartForm7Plot("Q", "10", "10")
        Assert.StartsWith("Sequences have different lengths", Ui.Answer("No"))
        Assert.Equal("Please ensure that your input file contains aligned sequences", Ui.Answer())
        Ui.Run(Sub() MyProject.Forms.Form7.CheckedListBox1.SetItemChecked(MyProject.Forms.Form7.CheckedListBox1.Items.IndexOf("DEL"), False))
        Assert.Equal("5=90 15=100 25=100", PlotSimplot("10", "10")("ONE"))
        CloseForm7()
    End Sub

    ''' <summary>Alt, a click at column a, a move and a click at column b on Form6's plot: Form5's title and text.</summary>
    Private Shared Function SelectOnForm6(a As Integer, b As Integer) As String
        Return Ui.Run(Function()
                          Dim c = MyProject.Forms.Form6.Chart1
                          Dim px = Function(x As Double) c.ChartAreas(0).AxisX.ValueToPixelPosition(x)
                          Dim y As Double = c.ChartAreas(0).AxisY.ValueToPixelPosition(50)
                          Key(c, Keys.Menu Or Keys.Alt, True)
                          Click(c, MouseButtons.Left, px(a), y)
                          MouseMove(c, px(b), y)
                          Click(c, MouseButtons.Left, px(b), y)
                          Return MyProject.Forms.Form5.Text & vbLf & MyProject.Forms.Form5.LinkLabel1.Text
                      End Function)
    End Function

    ''' <summary>
    ''' A stretch chosen with Alt: after MUSCLE its query positions leave out the gaps and count from
    ''' 1 (the aligned Q has none: columns 5 to 30 are bases 6 to 30); on a later plot without MUSCLE
    ''' they are the columns, counted from 1 as well.
    ''' </summary>
    <Fact>
    Public Sub Alt_selection_gives_the_query_positions_after_MUSCLE_and_after_a_plot_without_it()
        Ui.Start()
        OpenForm7(Ui.Copy("simplot.fasta"))
        StartForm7Plot("Q", "10", "10")
        Assert.StartsWith("Sequences have the same length", Ui.Answer("Yes"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form6.Visible AndAlso MyProject.Forms.Form6.Chart1.Series.Count = 3))
        Dim told As String = SelectOnForm6(5, 30)
        Assert.StartsWith("BLAST NOW From: 5 to: 30", told)
        Assert.Contains("Alignment Sequence part: 5 - 30" & vbCrLf & "Sequence part: 6 - 30", told)
        PlotSimplot("10", "10")
        told = SelectOnForm6(10, 20)
        Assert.StartsWith("BLAST NOW From: 10 to: 20", told)
        Assert.Contains("Alignment Sequence part: 10 - 20" & vbCrLf & "Sequence part: 11 - 20", told)
        Ui.Run(Sub() MyProject.Forms.Form5.Hide())
        CloseForm7()
    End Sub

    ''' <summary>
    ''' Main menu with query.fasta, database.fasta and groups.txt → Blast window → Blast with the
    ''' issue's parameters → results window, REC_1 chosen, Similarity Plot tab. A database file of
    ''' the working folder may take the place of database.fasta.
    ''' </summary>
    Private Shared Sub OpenResults(Optional database As String = "database.fasta")
        Ui.OpenMenu()
        Ui.Run(Sub() MyProject.Forms.Form8.RadioButton2.Checked = True)
        Ui.Post(Sub() MyProject.Forms.Form8.Button4.PerformClick())
        Ui.ChooseFile(Ui.Copy("query.fasta"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label21.Text = Path.Combine(Ui.Work, "query.fasta")))
        Ui.Post(Sub() MyProject.Forms.Form8.Button5.PerformClick())
        Ui.ChooseFile(If(database = "database.fasta", Ui.Copy(database), Path.Combine(Ui.Work, database)))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label22.Text = Path.Combine(Ui.Work, database)))
        Ui.Post(Sub() MyProject.Forms.Form8.Button8.PerformClick())
        Ui.ChooseFile(Ui.Copy("groups.txt"))
        Assert.StartsWith("Successfully loaded", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label23.Text <> "-"))
        Ui.Run(Sub()
                   MyProject.Forms.Form8.RadioButton1.Checked = True
                   MyProject.Forms.Form8.Button7.PerformClick()
               End Sub)
        Ui.Blast()
        Assert.StartsWith("Blast completed", Ui.Answer())
        Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Ui.Run(Sub()
                   MyProject.Forms.Form2.ListBox4.SelectedItem = "REC_1"
                   MyProject.Forms.Form2.TabControl1.SelectedIndex = 1
               End Sub)
    End Sub

    ''' <summary>The open plot window of the results window (its title is the query's label).</summary>
    Private Shared Function PlotWindow() As Form
        Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Text.StartsWith("Query sequence (REC_1"))
    End Function

    Private Shared Function PlotChart() As Chart
        Return CType(PlotWindow().Controls.OfType(Of SplitContainer).First.Panel1.Controls(0), Chart)
    End Function

    ''' <summary>Run Similarity Plot with only these donors checked; Form3 adds `same` more of the query's group; MUSCLE aligns.</summary>
    Private Shared Sub RunResultsPlot(checkedids As String(), same As Integer)
        Ui.Run(Sub()
                   Dim l = MyProject.Forms.Form2.CheckedListBox1
                   For i = 0 To l.Items.Count - 1
                       l.SetItemChecked(i, checkedids.Contains(l.Items(i).ToString.Split(" "c)(0)))
                   Next
               End Sub)
        Ui.Post(Sub() MyProject.Forms.Form2.Button3.PerformClick())
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form3.Visible))
        Ui.Run(Sub() MyProject.Forms.Form3.NumericUpDown1.Value = same)
        Ui.Post(Sub() MyProject.Forms.Form3.Button1.PerformClick())
        Assert.StartsWith("Sequences have the same length", Ui.Answer("Yes"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.ComboBox4.Items.Count > 1))
    End Sub

    ''' <summary>Closes the plot windows and hides what the run opened.</summary>
    Private Shared Sub CloseResults()
        Ui.Run(Sub()
                   While PlotWindow() IsNot Nothing
                       PlotWindow().Close()
                   End While
                   MyProject.Forms.Form2.Hide()
                   MyProject.Forms.Form1.Hide()
                   MyProject.Forms.Form5.Hide()
               End Sub)
        Ui.OpenMenu()
    End Sub

    <Fact>
    Public Sub Results_window_plots_REC_1_with_its_donors_and_more_of_its_group_aligned_by_MUSCLE()
        Ui.Start()
        OpenResults()
        Assert.Equal({"GB_3 - GB", "GB_2 - GB", "GB_1 - GB", "GA_1 - GA", "GA_3 - GA"}.OrderBy(Function(s) s),
                     Ui.Run(Function() MyProject.Forms.Form2.CheckedListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString).OrderBy(Function(s) s).ToArray))
        ' The green cross: an unknown ID, then GC_1.
        Ui.Post(Sub() MyProject.Forms.Form2.Button6.PerformClick())
        AnswerInput("Add sequence", "XX_9")
        Assert.Equal("Sequence not found.", Ui.Answer())
        Ui.Post(Sub() MyProject.Forms.Form2.Button6.PerformClick())
        AnswerInput("Add sequence", "GC_1")
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.CheckedListBox1.Items.Contains("GC_1 - GC")))
        ' Run Similarity Plot: Form3 tells of GA_2 (the GA sequence not in the list) and adds it.
        Ui.Post(Sub() MyProject.Forms.Form2.Button3.PerformClick())
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form3.Visible))
        Assert.Equal("There are 1 more sequences in the GA group.", Ui.Run(Function() MyProject.Forms.Form3.Label1.Text))
        Ui.Run(Sub()
                   MyProject.Forms.Form3.NumericUpDown1.Value = 1
                   MyProject.Forms.Form3.Label4.BackColor = Color.DarkGreen
               End Sub)
        Ui.Post(Sub() MyProject.Forms.Form3.Button1.PerformClick())
        Assert.StartsWith("Sequences have the same length", Ui.Answer("Yes"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.ComboBox4.Items.Count > 1))
        Dim plot = Lines(AddressOf PlotChart)
        Assert.Equal({"GA_1 - GA", "GA_2 - GA-same", "GA_3 - GA", "GB_1 - GB", "GB_2 - GB", "GB_3 - GB", "GC_1 - GC"}, plot.Keys.OrderBy(Function(k) k).ToArray)
        ' The GA lines are close to REC_1 in its first half, the GB lines in its second.
        Assert.True(Mean(plot("GA_2 - GA-same"), 0, 500) > Mean(plot("GB_1 - GB"), 0, 500) + 5)
        Assert.True(Mean(plot("GB_1 - GB"), 700, 1200) > Mean(plot("GA_2 - GA-same"), 700, 1200) + 5)
        ' Windows of 200 every 20: middles 100, 120 ... 1080.
        Assert.StartsWith("100=", plot("GC_1 - GC"))
        Assert.Equal(50, plot("GC_1 - GC").Split(" "c).Length)
        ' Same group lines take Form3's colour; the legend panel holds a label and a swatch per line.
        Assert.Equal(Color.DarkGreen, Ui.Run(Function() PlotChart().Series.Cast(Of Series).First(Function(s) s.LegendText = "GA_2 - GA-same").Color))
        Assert.Equal(14, Ui.Run(Function() PlotWindow().Controls.OfType(Of SplitContainer).First.Panel2.Controls.Count))
        ' MUSCLE's alignment is kept for the query: the results window shows it aligned.
        Assert.Equal(1200, Ui.Run(Function() CStr(MyProject.Forms.Form2.muscleseqhash("REC_1-REC_1")).Length))
        Assert.EndsWith("Alignment size: 1200", Ui.Run(Function() PlotWindow().Text))
        ' One plot per query.
        Ui.Run(Sub() MyProject.Forms.Form2.Button3.PerformClick())
        Ui.Post(Sub() MyProject.Forms.Form3.Button1.PerformClick())
        Assert.StartsWith("There is already a similarity plot for Query sequence (REC_1", Ui.Answer())
        Ui.Run(Sub() MyProject.Forms.Form3.Label4.BackColor = Color.Black)
        ' The best bitscore filter draws REC_1 again: the acceptor view still shows it aligned.
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox4.Checked = True)
        Assert.Equal("-", Ui.Run(Function()
                                     MouseMove(MyProject.Forms.Form2.Panel1, 500, 100)
                                     Return MyProject.Forms.Form2.Label30.Text
                                 End Function))
        Ui.Run(Sub() MyProject.Forms.Form2.CheckBox4.Checked = False)
        CloseResults()
    End Sub

    ''' <summary>
    ''' Run Similarity Plot of GB_1 (as long as REC_1), with GC_2 of the database three bases short:
    ''' an empty Window box and a Step of 0 are refused before anything is plotted; after "No" to
    ''' aligning GC_2, a plot of GB_1 asks again whether to align, and plots it.
    ''' </summary>
    <Fact>
    Public Sub Results_window_plot_refuses_an_empty_window_or_a_zero_step_and_asks_again_after_a_declined_alignment()
        Ui.Start()
        File.WriteAllText(Path.Combine(Ui.Work, "database_short.fasta"), System.Text.RegularExpressions.Regex.Replace(File.ReadAllText(Path.Combine(Ui.Data, "database.fasta")), "(>GC_2\r?\n)...", "$1"))
        OpenResults("database_short.fasta")
        Ui.Post(Sub() MyProject.Forms.Form2.Button6.PerformClick())
        AnswerInput("Add sequence", "GC_2")
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.CheckedListBox1.Items.Contains("GC_2 - GC")))
        Dim plot = Sub(id As String, stepsize As String, window As String)
                       Ui.Run(Sub()
                                  Dim l = MyProject.Forms.Form2.CheckedListBox1
                                  For i = 0 To l.Items.Count - 1
                                      l.SetItemChecked(i, l.Items(i).ToString.StartsWith(id & " "))
                                  Next
                                  MyProject.Forms.Form2.TextBox5.Text = stepsize
                                  MyProject.Forms.Form2.TextBox6.Text = window
                              End Sub)
                       Ui.Post(Sub() MyProject.Forms.Form2.Button3.PerformClick())
                       Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form3.Visible))
                       Ui.Post(Sub() MyProject.Forms.Form3.Button1.PerformClick())
                   End Sub
        plot("GB_1", "20", "")
        Assert.Equal("Please enter a valid number", Ui.Answer())
        plot("GB_1", "0", "200")
        Assert.Equal("Please enter a valid number", Ui.Answer())
        Ui.Finish()
        Assert.Equal(1, Ui.Run(Function() MyProject.Forms.Form2.ComboBox4.Items.Count))
        plot("GC_2", "20", "200")
        Assert.StartsWith("Sequences have different lengths", Ui.Answer("No"))
        Assert.Equal("Please ensure that your input file contains aligned sequences", Ui.Answer())
        plot("GB_1", "20", "200")
        Assert.StartsWith("Sequences have the same length", Ui.Answer("No", seconds:=20))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.ComboBox4.Items.Count > 1))
        Assert.Equal({"GB_1 - GB"}, Lines(AddressOf PlotChart).Keys.ToArray)
        CloseResults()
    End Sub

    ''' <summary>Waits for an input box with this title, types the text and presses OK.</summary>
    Private Shared Sub AnswerInput(title As String, text As String)
        Assert.True(Ui.WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.Text = title AndAlso f.Visible)))
        Ui.Run(Sub()
                   Dim box = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Text = title)
                   box.Controls.OfType(Of TextBox).First.Text = text
                   box.AcceptButton.PerformClick()
               End Sub)
    End Sub

    ''' <summary>The pointer moved to a spot of a control, pressed and released there, as WinForms raises it.</summary>
    Private Shared Sub Click(c As Control, button As MouseButtons, x As Double, y As Double)
        MouseMove(c, x, y)
        Dim e As New MouseEventArgs(button, 1, CInt(x), CInt(y), 0)
        For Each m In {"OnMouseDown", "OnClick", "OnMouseUp"}
            GetType(Control).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
        Next
    End Sub

    Private Shared Sub MouseMove(c As Control, x As Double, y As Double)
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(MouseButtons.None, 0, CInt(x), CInt(y), 0)})
    End Sub

    Private Shared Sub Key(c As Control, keys As Keys, down As Boolean)
        GetType(Control).GetMethod(If(down, "OnKeyDown", "OnKeyUp"), BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(keys)})
    End Sub

    ''' <summary>The pixel of a chart value.</summary>
    Private Shared Function Px(x As Double) As Double
        Return PlotChart().ChartAreas(0).AxisX.ValueToPixelPosition(x)
    End Function

    Private Shared Function Py(y As Double) As Double
        Return PlotChart().ChartAreas(0).AxisY.ValueToPixelPosition(y)
    End Function

    ''' <summary>Waits for the colour dialog, picks this colour and presses OK.</summary>
    Private Shared Sub AnswerColour(c As Color)
        Dim found As Form = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   found = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso TypeOf f.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f) Is ColorDialog)
                                   Return found IsNot Nothing
                               End Function))
        Ui.Run(Sub()
                   Dim dlg = CType(found.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(found), ColorDialog)
                   dlg.Color = c
                   CType(GetType(ColorDialog).GetField("okButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), Button).PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' A save of the plot window through its dialog: the file is written, and the save ends (the
    ''' window's buttons come back). A repaint wakes the dialog's loop, which under Mono can wait
    ''' for a message of its own after a programmatic answer.
    ''' </summary>
    Private Shared Function SaveWindow(start As Action, name As String) As Integer
        Dim saved As String = ImagePath(name)
        Ui.Post(start)
        Ui.ChooseFile(saved)
        Assert.True(Ui.WaitFor(Function() File.Exists(saved)))
        Assert.True(Ui.WaitFor(Function()
                                   PlotWindow().Invalidate()
                                   Return PlotWindow().Controls("svbtn").Visible
                               End Function))
        Assert.False(File.Exists(saved & ".png"))
        Return ColouredPixels(saved)
    End Function

    <Fact>
    Public Sub Plot_window_legend_clicks_positions_NCBI_selection_help_and_saved_images()
        Ui.Start()
        OpenResults()
        RunResultsPlot({"GB_1", "GA_1"}, 0)
        Dim gb1 As Integer = Ui.Run(Function() PlotChart().Series.Cast(Of Series).ToList.FindIndex(Function(s) s.LegendText = "GB_1 - GB"))
        Dim swatch As Func(Of Label) = Function() CType(PlotWindow().Controls.OfType(Of SplitContainer).First.Panel2.Controls(CStr(gb1)), Label)
        Dim colour As Func(Of Color) = Function() PlotChart().Series(gb1).Color
        Dim first As Color = Ui.Run(colour)

        ' Left click on a swatch hides the line, a second one shows it again.
        Ui.Run(Sub() Click(swatch(), MouseButtons.Left, 5, 5))
        Assert.Equal(Color.Transparent, Ui.Run(colour))
        Ui.Run(Sub() Click(swatch(), MouseButtons.Left, 5, 5))
        Assert.Equal(first, Ui.Run(colour))
        ' Right click recolours the line, its swatch and the donor's bar in the results window.
        Ui.Post(Sub() Click(swatch(), MouseButtons.Right, 5, 5))
        AnswerColour(Color.Teal)
        Assert.True(Ui.WaitFor(Function() colour().ToArgb = Color.Teal.ToArgb))
        Assert.Equal(Color.Teal.ToArgb, Ui.Run(Function() swatch().BackColor.ToArgb))
        Assert.Equal(Color.Teal.ToArgb, Ui.Run(Function() MyProject.Forms.Form2.Panel1.Controls.Cast(Of Control).First(Function(c) c.Text.Contains("GB_1 - GB")).BackColor.ToArgb))

        ' A click marks a spot; a right click then tells its position and similarity.
        Ui.Run(Sub() Click(PlotChart(), MouseButtons.Left, Px(300), Py(40)))
        Ui.Post(Sub() Click(PlotChart(), MouseButtons.Right, Px(300), Py(40)))
        Assert.Equal("Position: 300" & vbCrLf & "Similarity: 40%", Ui.Answer())
        ' A click on a line names it.
        Dim y900 As Double = Ui.Run(Function() PlotChart().Series(gb1).Points.First(Function(p) p.XValue = 900).YValues(0))
        Ui.Post(Sub() Click(PlotChart(), MouseButtons.Left, Px(900), Py(y900)))
        Assert.Equal("GB_1 - GB", Ui.Answer())
        ' Middle click takes the marks away.
        Ui.Run(Sub() Click(PlotChart(), MouseButtons.Middle, Px(300), Py(40)))
        Assert.Equal(-1.0, Ui.Run(Function() PlotChart().ChartAreas(0).CursorX.Position))

        ' Alt + click, move, click: a stretch of the query in a BLASTn address on NCBI (Form5).
        Ui.Run(Sub()
                   Key(PlotChart(), Keys.Menu Or Keys.Alt, True)
                   Click(PlotChart(), MouseButtons.Left, Px(100), Py(40))
                   MouseMove(PlotChart(), Px(400), Py(40))
                   Click(PlotChart(), MouseButtons.Left, Px(400), Py(40))
               End Sub)
        Assert.True(Ui.Run(Function() MyProject.Forms.Form5.Visible))
        Dim fromto = Ui.Run(Function() MyProject.Forms.Form5.Text).Replace("BLAST NOW From: ", "").Split({" to: "}, StringSplitOptions.None).Select(Function(v) CInt(v)).ToArray
        Assert.InRange(fromto(0), 95, 105)
        Assert.InRange(fromto(1), 395, 405)
        Dim query As String = Ui.Run(Function() CStr(MyProject.Forms.Form2.muscleseqhash("REC_1-REC_1")))
        Assert.Equal("http://blast.ncbi.nlm.nih.gov/Blast.cgi?PROGRAM=blastn&PAGE_TYPE=BlastSearch&LINK_LOC=blasthome&QUERY=" & query.Substring(fromto(0), fromto(1) - fromto(0)) & "&DATABASE=nr&EXPECT=1e-10&PROGRAM=blastn&PAGE=Nucleotides&CMD=web",
                     Ui.Run(Function() CStr(MyProject.Forms.Form5.LinkLabel1.Links(0).LinkData)))
        Assert.Equal("here", Ui.Run(Function() MyProject.Forms.Form5.LinkLabel1.Text.Substring(MyProject.Forms.Form5.LinkLabel1.Links(0).Start, 4)))
        Assert.False(Ui.Run(Function() PlotWindow().Controls.ContainsKey("startlabel")))

        ' Help.
        Ui.Post(Sub() CType(PlotWindow().Controls("helpbtn"), Button).PerformClick())
        Assert.StartsWith("• Left click on the plot area to mark a spot.", Ui.Answer())

        ' Save Image, Ctrl+S, and Button4 with the plot chosen in ComboBox4 save the window under
        ' the chosen name.
        Assert.True(SaveWindow(Sub() CType(PlotWindow().Controls("svbtn"), Button).PerformClick(), "plot1.png") > 100)
        SaveWindow(Sub() Key(PlotChart(), Keys.S Or Keys.Control, True), "plot2.png")
        SaveWindow(Sub()
                       MyProject.Forms.Form2.TabControl1.SelectedIndex = 2
                       MyProject.Forms.Form2.ComboBox4.SelectedIndex = 1
                       MyProject.Forms.Form2.Button4.PerformClick()
                   End Sub, "plot3.png")

        ' Annotation editor tab: the drawn annotation is pinned under the plot chosen in ComboBox4.
        Ui.Run(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(MyProject.Forms.Form2.TabControl1, {EventArgs.Empty}))
        Ui.Post(Sub() MyProject.Forms.Form2.Button9.PerformClick())
        Ui.ChooseFile(Ui.Copy("annotation.txt"))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form2.DataGridView1.Rows.Count = 3))
        Ui.Run(Sub()
                   MyProject.Forms.Form2.Button12.PerformClick()
                   MyProject.Forms.Form2.ComboBox4.SelectedIndex = 1
                   MyProject.Forms.Form2.Button11.PerformClick()
               End Sub)
        Dim strip = Ui.Run(Function() CType(PlotWindow().Controls("respanel").Controls(0), PictureBox))
        Assert.Equal(Ui.Run(Function() CInt(Px(0))), Ui.Run(Function() strip.Left))
        Assert.True(Ui.Run(Function() ColouredPixels(CType(strip.Image, Bitmap))) > 10)

        ' Closing the window takes it off ComboBox4.
        Ui.Run(Sub() PlotWindow().Close())
        Assert.Equal(1, Ui.Run(Function() MyProject.Forms.Form2.ComboBox4.Items.Count))
        CloseResults()
    End Sub

End Class
