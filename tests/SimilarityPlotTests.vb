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

    ''' <summary>Shows the main menu as Manual Analysis does.</summary>
    Private Shared Sub OpenMenu()
        Ui.Run(Sub()
                   If MyProject.Forms.Form15.Visible Then MyProject.Forms.Form15.Button2.PerformClick()
                   MyProject.Forms.Form8.Show()
               End Sub)
    End Sub

    ''' <summary>
    ''' Main menu → Similarity Plot Analysis with this query file → Form7. Another test may have
    ''' left a hidden Form7 behind; it goes as "Go back to main menu" makes it go.
    ''' </summary>
    Private Shared Sub OpenForm7(queryfile As String)
        Ui.Run(Sub() MyProject.Forms.Form7.Dispose())
        OpenMenu()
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

    ''' <summary>How many pixels of an image file are neither white, black nor grey.</summary>
    Private Shared Function ColouredPixels(file As String) As Integer
        Using b As New Bitmap(file)
            Dim n As Integer = 0
            For x = 0 To b.Width - 1 Step 2
                For y = 0 To b.Height - 1 Step 2
                    Dim c As Color = b.GetPixel(x, y)
                    If Math.Max(Math.Abs(CInt(c.R) - c.G), Math.Abs(CInt(c.G) - c.B)) > 40 Then n += 1
                Next
            Next
            Return n
        End Using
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

        ' Save Image writes the window with its lines.
        Dim saved As String = Path.Combine(Ui.Work, "form6.png")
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
        Ui.Run(Sub() CType(pinned.Controls(0), PictureBox).Image.Save(Path.Combine(Ui.Work, "pinned.png")))
        Assert.True(ColouredPixels(Path.Combine(Ui.Work, "pinned.png")) > 10)

        ' Save simplot image (Form9) writes the chosen name with ".png" added.
        Ui.Post(Sub() MyProject.Forms.Form9.Button1.PerformClick())
        Ui.ChooseFile(Path.Combine(Ui.Work, "simplot9"))
        Assert.True(Ui.WaitFor(Function() File.Exists(Path.Combine(Ui.Work, "simplot9.png.png")) OrElse File.Exists(Path.Combine(Ui.Work, "simplot9.png"))))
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

End Class
