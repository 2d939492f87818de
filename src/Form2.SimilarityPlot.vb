' Builds a sliding-window similarity plot that compares a query sequence with the checked
' sequences and a number of same-group ones, optionally aligning them first with the external
' muscle program. simplotter gathers sequences from Panel1, CheckedListBox1 and sameseqslist into
' three index-parallel lists. When asked, it writes a FASTA file for muscle and reads the aligned
' result back into muscled and muscleseqhash. It then opens a new form holding a chart and a
' colour-keyed legend pane. The small handlers keep the window and step boxes numeric, show hover
' help in Label20 and drop closed plots from ComboBox1. Option Compare Text makes every = string
' comparison here case-insensitive, including the base-by-base identity test.
Option Compare Text

Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextBox6 holds the window length and TextBox5 the step, both read by simplotter; ComboBox1
    ''' lists the titles of open plot forms.
    ''' </summary>
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When checked, any column with a gap in either sequence is left out of the window; when
    ''' clear, only gap-gap columns are left out and gap-versus-base columns add gapvsnongap.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Set by simplotter before muscle runs and read again by BackgroundWorker1_DoWork, whose
    ''' ToString call throws if it was never set.
    ''' </summary>
    Dim muscle_command As String
    ''' <summary>
    ''' Replaced by a new chart on every plot, so it refers only to the most recent one.
    ''' </summary>
    Dim chart As Chart

    ''' <summary>
    ''' no_of_same is how many leading entries of sameseqslist join the plot, so the list must hold
    ''' at least that many. Each checked or same-group sequence becomes one chart series and one
    ''' legend label, in the same order.
    ''' </summary>
    Sub simplotter(no_of_same As Integer)
        Dim z As Integer
        Dim i1 As Integer
        Dim id_match As Match = Nothing
        Dim cherry_id As String = Nothing
        Dim query_id As String = Nothing
        Dim query_seq As String = Nothing
        Dim seqdb_seq As String = Nothing
        Dim legend_text As String = Nothing
        Dim query_len As Integer = Nothing 'timh len tou query
        Dim seqlis As New List(Of String)
        Dim sequencelist As New List(Of String)
        Dim legendlist As New List(Of String)
        Dim resultlist As List(Of String) 'lista me ta seq tou muscle
        Dim hasruncomplete As Boolean = False
        Dim profile As String
        Dim splitc As SplitContainer
        Dim buton As Button
        Dim butonx, butony As Integer
        Dim buton2 As Button
        Dim ad As DataTable

        ' Window and step must be whole numbers of at least 1: an empty box cannot be read, and a
        ' step below 1 never moves the window on.
        If Val(TextBox6.Text) < 1 Or Val(TextBox5.Text) < 1 Then
            MsgBox("Please enter a valid number")
            Exit Sub
        End If

        ' Only the first control named Label0 is looked at; if plot_id1 does not match its text,
        ' query_id stays Nothing and query_len stays 0.
        For z = 0 To Panel1.Controls.Count - 1 'briskei to query
            If Panel1.Controls(z).Name = "Label0" Then
                id_match = plot_id1.Match(Panel1.Controls(z).Text) 'vriskei to query id
                If id_match.Success Then
                    query_id = id_match.Groups(1).ToString
                    query_seq = Form1.Seqhash.Item(query_id)
                    profile = Panel1.Controls(z).Text

                    ' ComboBox4 holds one entry per plotted query text, so a second plot for the
                    ' same query is refused here.
                    For i1 = 0 To ComboBox4.Items.Count - 1
                        If ComboBox4.Items(i1).ToString = profile Then
                            MsgBox("There is already a similarity plot for " & profile & ". Please close this similarity plot before performing a new one.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    Next
                    query_len = Len(query_seq)
                End If
                Exit For
            End If
        Next

        For z = 0 To CheckedListBox1.Items.Count - 1 'briska ta allin ids
            ' Selecting each item as it is scanned leaves the last item selected.
            CheckedListBox1.SelectedItem = CheckedListBox1.Items.Item(z)
            If CheckedListBox1.GetItemChecked(z) = True Then
                id_match = plot_id.Match(CheckedListBox1.Items(z).ToString)

                ' seqlis, sequencelist and legendlist are always added to together, so one index
                ' names the same sequence in all three.
                If id_match.Success Then
                    cherry_id = id_match.Groups(1).ToString
                    seqdb_seq = Form1.dbhash(cherry_id)
                    legend_text = CheckedListBox1.Items.Item(z).ToString
                    seqlis.Add(cherry_id)
                    sequencelist.Add(seqdb_seq)
                    legendlist.Add(legend_text)
                End If
            End If
        Next

        ' Same-group sequences are appended after the checked ones and marked with a -same suffix
        ' in their legend text.
        For z = 0 To no_of_same - 1
            seqlis.Add(sameseqslist.Item(z))
            sequencelist.Add(Form1.dbhash(sameseqslist.Item(z)))
            legendlist.Add(sameseqslist.Item(z) & " - " & Form1.genbankexp_hash(sameseqslist.Item(z)) & "-same")
        Next

        resultlist = New List(Of String)
        hasruncomplete = False

        difflengths = False
        ' Only the first length mismatch asks the question, because both answers leave the loop;
        ' No ends the whole plot.
        For Each consequence In sequencelist
            If Not Len(consequence) = query_len Then
                difflengths = True
                ' MessageBox.Show returns a DialogResult whose Yes and No values equal vbYes and
                ' vbNo, so these comparisons work.
                Dim muscle As Integer = MessageBox.Show("Sequences have different lengths, would you like to align them with muscle?", "Sequence size error", MessageBoxButtons.YesNo)
                If muscle = vbNo Then
                    MessageBox.Show("Please ensure that your input file contains aligned sequences")
                    Exit Sub
                ElseIf muscle = vbYes Then
                    Dim file As System.IO.StreamWriter 'dimiourgei to arxeio tis proteumenis stoivhisis
                    ' FASTA input for muscle: each record is a '>' header line followed by one
                    ' sequence line. The query has its gaps removed, while the other sequences are
                    ' written as they are.
                    file = New System.IO.StreamWriter("for_muscle", False, System.Text.Encoding.ASCII)
                    file.WriteLine(Chr(62) & query_id)
                    query_seq = query_seq.Replace("-", "")
                    file.WriteLine(query_seq)
                    Dim m1 As Integer
                    For m1 = 0 To seqlis.Count - 1
                        file.WriteLine(Chr(62) & seqlis.Item(m1))
                        file.WriteLine(sequencelist.Item(m1))
                    Next
                    file.Close()
                    muscle_command = "muscle.exe -in for_muscle -out muscle_aln"
                    Dim msg As String = "echo Muscle alignment In Progress, please wait &" & muscle_command
                    ' The read below needs muscle_aln to exist once this call returns; the
                    ' existence check further down ends the plot if it does not.
                    Form1.RunCommandCom(muscle_command, "", False, False)
                    hasruncomplete = True

                    ' Cleared so the aligned sequences read back are not appended to those of an
                    ' earlier alignment.
                    muscled.Clear()
                    Exit For
                End If
            End If
        Next

        ' difflengths starts False for every plot. Setting it True after aligning makes the block
        ' below swap in the aligned sequences.
        If difflengths = False Then 'vlepei an einai idiou mikous
            ' Equal lengths are taken as already aligned, but the user may still choose to run
            ' muscle; No keeps the sequences unchanged.
            Dim muscle As Integer = MessageBox.Show("Sequences have the same length. It is assumed that they are aligned. If not, would you like to align them with muscle?", "Sequence alignment", MessageBoxButtons.YesNo)
            If muscle = vbNo Then
            ElseIf muscle = vbYes Then
                Dim file As System.IO.StreamWriter 'dimiourgei to arxeio tis proteumenis stoivhisis
                file = New System.IO.StreamWriter("for_muscle", False, System.Text.Encoding.ASCII)
                file.WriteLine(Chr(62) & query_id)
                query_seq = query_seq.Replace("-", "")
                file.WriteLine(query_seq)
                Dim m1 As Integer
                For m1 = 0 To seqlis.Count - 1
                    file.WriteLine(Chr(62) & seqlis.Item(m1))
                    file.WriteLine(sequencelist.Item(m1))
                Next
                file.Close()
                muscle_command = "muscle.exe -in for_muscle -out muscle_aln"
                Dim msg As String = "echo Muscle alignment In Progress, please wait &" & muscle_command
                Form1.RunCommandCom(muscle_command, "", False, False)
                hasruncomplete = True
                muscled.Clear()
                ' Makes the aligned sequences replace the unaligned ones further down.
                difflengths = True
            End If
        End If

        Dim id As String = Nothing
        Dim oneline As String

        ' hasruncomplete is True only when muscle was run in one of the two branches above.
        If hasruncomplete = True Then
            sequencelist.Clear()
            hasruncomplete = False
            If My.Computer.FileSystem.FileExists("muscle_aln") Then
            Else
                MsgBox("Muscle has been stopped unexpectedly")
                Exit Sub
            End If

            Dim objReader As New System.IO.StreamReader("muscle_aln")

            id = Nothing

            ' In Visual Basic a String equals Nothing when it is Nothing or empty, so reading
            ' stops at end of file or at the first blank line.
            Do
                oneline = objReader.ReadLine
                If Not oneline = Nothing Then
                    Dim match_peak = oneline_regex.Match(oneline)
                    oneline = oneline.Replace(Chr(13) & Chr(10), Nothing)
                    ' Lines matched by oneline_regex are headers: every '>' is removed and the
                    ' rest becomes the id for the lines that follow.
                    If match_peak.Success Then
                        oneline = oneline.Replace(Chr(62), "")
                        id = oneline
                        muscleseqhash.Item(query_id & "-" & id) = Nothing
                    Else
                        oneline = oneline.Replace(Chr(13) & Chr(10), Nothing)
                        ' Sequence lines under one header are joined, so a record wrapped over
                        ' several lines becomes one string; muscleseqhash keeps the same text
                        ' under query_id-id.
                        muscled.Item(id) = muscled.Item(id) & oneline
                        muscleseqhash.Item(query_id & "-" & id) = muscled.Item(id)
                    End If
                End If

            Loop While Not oneline = Nothing
            objReader.Close()
            ' Prepends every key now in muscleseqhash to the space-separated text held for
            ' query_id in acceptorshash.
            For Each item In muscleseqhash.Keys
                acceptorshash.Item(query_id) = item & " " & acceptorshash.Item(query_id) 'extra
            Next
            ' After alignment the query and query_len are replaced by the aligned query, so windows and
            ' the X axis use alignment columns. The key repeats query_id because the query was
            ' written under its own id.
            query_seq = muscleseqhash.Item(query_id & "-" & query_id)
            query_len = Len(muscleseqhash.Item(query_id & "-" & query_id))

            ' Aligned sequences are taken in seqlis order, so index i still matches seqlis,
            ' sequencelist and legendlist.
            For z = 0 To seqlis.Count - 1
                resultlist.Add(muscled.Item(seqlis.Item(z)))
            Next
        End If

        ' difflengths is True here only after muscle ran, because the No answer to the mismatch
        ' prompt already left the method; the aligned list then replaces the raw one.
        If difflengths = True Then
            difflengths = False
            sequencelist.Clear()
            For m1 = 0 To resultlist.Count - 1
                sequencelist.Add(resultlist.Item(m1))
            Next
        End If

        ' Each plot gets its own form; resultsform and formcounter are shared, so they describe
        ' the newest plot.
        resultsform = New Form
        AddHandler resultsform.FormClosed, AddressOf resultsFormClosed
        AddHandler resultsform.SizeChanged, AddressOf resultsFormsizechange


        ' The form is titled with the text of the first Panel1 control containing "Query sequence
        ' (". String.Contains is not affected by Option Compare Text, so this match is
        ' case-sensitive.
        For i1 = 0 To Panel1.Controls.Count - 1
            If Panel1.Controls(i1).Text.Contains("Query sequence (") Then
                profile = Panel1.Controls(i1).Text
                Exit For
            End If
        Next
        resultsform.Width = 700
        resultsform.Height = 450

        resultsform.Visible = True
        resultsform.Name = profile
        resultsform.Text = profile
        resultsform.Icon = My.Resources.T_Recs_Icon
        ' Setting SelectedIndex to 0 requires ComboBox4 to hold at least one item.
        ComboBox4.SelectedIndex = 0
        ' formcounter makes the chart, chart area, series and legend names unique across plots.
        formcounter += 1
        chart = New Chart
        chart.Name = "chart" & formcounter
        chart.Dock = DockStyle.Fill
        chart.BorderlineColor = Color.Black
        chart.BorderlineWidth = 2

        AddHandler chart.MouseMove, AddressOf chart_MouseMove
        AddHandler chart.MouseDown, AddressOf Chartzoom_and_value
        AddHandler chart.Click, AddressOf Rightmouse_onchart
        AddHandler chart.KeyDown, AddressOf chartKeyDown
        AddHandler chart.KeyUp, AddressOf chartKeyUp

        splitc = New SplitContainer
        splitc.Dock = DockStyle.Fill

        resultsform.Controls.Add(splitc)
        buton = New Button
        buton.Name = "svbtn"
        buton.Text = "Save Image"
        buton.AutoSize = True
        ' The button is placed at the bottom-left and anchored there, so it stays in the corner
        ' when the form is resized. BringToFront keeps it above the split container that fills the
        ' form.
        buton.Top = splitc.Bottom - buton.Height - 2
        buton.Left = 2
        buton.FlatStyle = FlatStyle.Flat
        buton.BackColor = Color.White
        buton.Cursor = Cursors.Hand
        buton.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
        AddHandler buton.Click, AddressOf svbtn_click
        resultsform.Controls.Add(buton)
        buton.BringToFront()

        ' The Help button sits 5 pixels right of the Save Image button, on the same row.
        butonx = buton.Right
        butony = buton.Top
        buton2 = New Button
        buton2.Name = "helpbtn"
        buton2.Text = "Help"
        buton2.AutoSize = True
        buton2.Top = butony
        buton2.Left = butonx + 5
        buton2.FlatStyle = FlatStyle.Flat
        buton2.BackColor = Color.White
        buton2.Cursor = Cursors.Hand
        buton2.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom

        AddHandler buton2.Click, AddressOf helpbtn_click
        resultsform.Controls.Add(buton2)
        buton2.Top = butony
        buton2.BringToFront()
        splitc.Panel1.Controls.Add(chart)
        ' As the only area of a new chart, this is ChartAreas(0), which the axis setup below uses.
        chart.ChartAreas.Add("zero_area" & formcounter)
        ad = New DataTable

        ' One two-column table is cleared and refilled for each series: Part holds the window
        ' midpoint and p-distance the identity percentage.
        ad.Columns.Add("Part", GetType(Integer))
        ad.Columns.Add("p-distance", GetType(Double))
        chart.Legends.Add("Default" & formcounter)
        Dim resultsp As Panel = New Panel 'ta perilamvanei ola
        resultsp.Width = 300
        resultsp.Name = "paneli" & plotcount
        resultsp.Dock = DockStyle.Right
        ' From here on, resultsp is the right pane of the split container, which receives the
        ' legend labels and swatches.
        resultsp = splitc.Panel2
        resultsp.Name = "resultsform" & plotcount
        resultsp.BackColor = Color.Silver
        resultsp.AutoScroll = True
        resultsp.HorizontalScroll.Enabled = True
        resultsp.VerticalScroll.Enabled = True
        resultsp.BorderStyle = BorderStyle.FixedSingle

        For i1 = 0 To sequencelist.Count - 1
            Dim label_ As Label = New Label
            label_.AutoSize = True
            label_.Height = 20
            label_.Left = 0
            ' Labels are stacked 20 pixels apart in series order.
            label_.Top = 20 * i1
            resultsp.Controls.Add(label_)
            chart.Series.Add("Series" & i1 & formcounter)
            chart.Series.Item(i1).Legend = "Default" & formcounter
            chart.Series.Item(i1).LegendText = legendlist.Item(i1)
            label_.Text = legendlist.Item(i1)


            ' A series takes the back colour of each Panel1 control whose text contains its legend
            ' text; when several match, the last one wins.
            For i2 = 0 To Panel1.Controls.Count - 1
                If Panel1.Controls(i2).Text.Contains(chart.Series.Item(i1).LegendText) Then
                    chart.Series.Item(i1).Color = Panel1.Controls(i2).BackColor
                    label_.ForeColor = Panel1.Controls(i2).BackColor
                End If
            Next

            chart.Legends.Add(chart.Series.Item(i1).LegendText)
            label_.Text = legendlist.Item(i1)
            ' Sequences whose genbankexp_hash value equals the query's, or equals the query's
            ' entry in genbankexp_hash_uniq_query_evol_groups1, get Form3.Label4's back colour
            ' instead.
            If Form1.genbankexp_hash.Item(seqlis.Item(i1)) = Form1.genbankexp_hash.Item(query_id) Then
                chart.Series.Item(i1).Color = Form3.Label4.BackColor
                label_.ForeColor = Form3.Label4.BackColor
            ElseIf Form1.genbankexp_hash.Item(seqlis.Item(i1)) = Form1.genbankexp_hash_uniq_query_evol_groups1.Item(query_id) Then
                chart.Series.Item(i1).Color = Form3.Label4.BackColor
                label_.ForeColor = Form3.Label4.BackColor
            Else
                label_.ForeColor = chart.Series.Item(i1).Color
            End If

            ad.Rows.Clear()
            Dim start1 As Integer
            Dim window As Integer 'mikos parathirou
            Dim step1 As Integer ' mikos vimatos
            start1 = 0
            ' CInt rounds a decimal entry, so 2.5 becomes 2; the check at the start only rejects
            ' values below 1.
            window = CInt(TextBox6.Text)
            step1 = CInt(TextBox5.Text)
            ' Window starts run 0, step, 2×step… while start + window is below the sequence
            ' length. For example, length 100, window 20 and step 10 give 8 points at positions 10
            ' to 80, and the last 10 bases are never plotted. Both boxes hold whole numbers of at
            ' least 1, as checked at the start.
            While start1 + window < Len(sequencelist.Item(i1))
                ' The query window is cut at the same offset, so query_seq must be at least as
                ' long as each plotted sequence or Substring throws.
                Dim ggs As String = sequencelist.Item(i1).Substring(start1, window)
                Dim ggsq As String = query_seq.Substring(start1, window)
                Dim ident As Integer = 0
                Dim lenn As Integer = Len(ggs)


                ' Worked example with CheckBox3 checked: window AC-GT against query ACTGA drops
                ' column 3, which gives lenn 4 and ident 3 (A, C, G). The value plotted is
                ' therefore 75 percent.
                For p1 = 0 To Len(ggs) - 1
                    Dim ggk As String = ggs.Substring(p1, 1)
                    Dim ggj As String = ggsq.Substring(p1, 1)

                    If CheckBox3.Checked = True Then
                        If ggk = "-" Or ggj = "-" Then
                            lenn = lenn - 1
                        ElseIf ggk = ggj Then
                            ident = ident + 1
                        End If
                    Else
                        If ggk = ggj Then
                            If ggk = "-" And ggj = "-" Then
                                lenn = lenn - 1
                            Else
                                ident = ident + 1
                            End If
                        ElseIf ggk = "-" And Not ggj = "-" Or ggj = "-" And Not ggk = "-" Then
                            ident = ident + gapvsnongap
                        End If
                    End If
                Next

                ' If every position in a window was dropped, lenn is 0 and the ratio is not a
                ' number instead of raising an error.
                ' X is the window midpoint and Y is the identity as a percentage.
                ad.Rows.Add(start1 + (window / 2), (ident / lenn) * 100)
                ' A step larger than the window skips the bases between windows, while a smaller
                ' step makes windows overlap. The X value start1 + window / 2 is a Double, so
                ' window 15 at start 0 plots at 7.5.
                start1 = start1 + step1
            End While
            ' Set again for every series with the same values; X runs to query_len, which after
            ' alignment is the aligned query length.
            With chart.ChartAreas(0)
                .AxisX.Minimum = 0
                .AxisX.Maximum = query_len
                .AxisY.Minimum = 0
                .AxisY.Maximum = 1
                .AxisY.Maximum = 100
                .AxisY.Interval = 10
                .AxisX.Title = "Position" & vbCrLf & vbCrLf & resultsform.Text & vbCrLf & "Step: " & TextBox5.Text & " -  Window: " & TextBox6.Text
                .AxisY.Title = "Similarity"
                .AxisX.MajorGrid.LineDashStyle = ChartDashStyle.NotSet
                .AxisY.MajorGrid.LineDashStyle = ChartDashStyle.NotSet
            End With

            With chart.Series.Item(i1)
                ' Loads the table's current rows as this series' points, with Part as X and
                ' p-distance as Y.
                .Points.DataBind(ad.DefaultView, "Part", "p-distance", Nothing)
                .ChartType = SeriesChartType.Line
                .BorderWidth = 1
            End With

        Next
        ' Called directly with Nothing for both sender and e.
        ListBox4_SelectedIndexChanged(Nothing, Nothing)

        For i1 = 0 To Panel1.Controls.Count - 1
            If Panel1.Controls(i1).Text.Contains("Query sequence (") Then
                profile = Panel1.Controls(i1).Text

                Exit For
            End If
        Next
        resultsform.Text = profile

        ' Registering the profile in ComboBox4 is what the duplicate check at the top tests.
        ' ComboBox1 gets the form title, which FormClosed1 removes when the form closes.
        ComboBox4.Items.Add(profile)
        ComboBox4.SelectedIndex = 0
        ComboBox1.Items.Add(resultsform.Text)
        AddHandler resultsform.FormClosed, AddressOf FormClosed1

        ' The chart legend is replaced by the labels in resultsp, and each label gets a colour
        ' swatch below.
        chart.Legends.Clear()
        Dim ite As Integer = 0
        ' A copy of the list: Mono's enumerator would go on over the swatches added below.
        For Each cont As Label In New ArrayList(resultsp.Controls)
            ' Text and back colour match, so the swatch shows as a solid block of the series
            ' colour. Name is the swatch's order, which equals the series index because labels
            ' were added in series order.
            Dim newlabel As Label = New Label
            newlabel.AutoSize = False
            newlabel.Text = "----"
            newlabel.Width = 20
            newlabel.Height = 13
            newlabel.Name = ite
            newlabel.Left = 0
            newlabel.Top = cont.Top
            newlabel.BackColor = cont.ForeColor
            newlabel.ForeColor = newlabel.BackColor

            AddHandler newlabel.Click, AddressOf Rightmouse_legend
            ' The legend text itself turns black on silver and moves 20 pixels right to make room
            ' for the swatch.
            cont.BackColor = Color.Silver
            cont.ForeColor = Color.Black
            cont.Left += 20
            resultsp.Controls.Add(newlabel)
            cont.TextAlign = ContentAlignment.MiddleLeft
            ite = ite + 1
        Next

        ' The pane is narrowed to the widest control plus 20 pixels, but only when that width is
        ' under 300.
        Dim largest As Integer = 0
        For Each cont As Control In resultsp.Controls
            If cont.Width + 20 > largest Then
                largest = cont.Width + 20
            End If
        Next
        If largest < 300 Then
            resultsp.Width = largest
        End If


        Dim kios As Integer = 0
        For Each cont In splitc.Panel2.Controls
            If cont.width > kios Then
                kios = cont.width
            End If
        Next

        splitc.Panel2.Left = 0
        ' With the form 700 pixels wide, the chart pane gets 500 pixels and the legend pane the
        ' rest.
        splitc.SplitterDistance = 500


    End Sub

    ''' <summary>
    ''' Label20 acts as a help line: the MouseMove handlers fill it and the MouseLeave handlers
    ''' clear it.
    ''' </summary>
    Private Sub Button3_MouseLeave(sender As System.Object, e As System.EventArgs) _
        Handles Button3.MouseLeave
        Label20.Text = ""
    End Sub

    Private Sub Button3_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles Button3.MouseMove
        Label20.Text = "Generates a graph where the similarity between the query sequence and the selected sequences is shown. (P-distance method is used) "
    End Sub

    ''' <summary>
    ''' Empty text is skipped, since it equals Nothing. Clearing the box after a failed CInt raises
    ''' this event again with empty text, which stops there. Negative values pass this check and are
    ''' refused by simplotter.
    ''' </summary>
    Private Sub TextBox5_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox5.TextChanged
        If Not TextBox5.Text = Nothing Then
            Try
                Dim x As Integer = CInt(TextBox5.Text)
            Catch ex As Exception
                MsgBox("Please enter a valid number")
                TextBox5.Clear()
            End Try
        End If
    End Sub

    Private Sub TextBox6_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox6.TextChanged
        If Not TextBox6.Text = Nothing Then
            Try
                Dim x As Integer = CInt(TextBox6.Text)
            Catch ex As Exception
                MsgBox("Please enter a valid number")
                TextBox6.Clear()
            End Try
        End If
    End Sub

    Private Sub CheckBox4_MouseLeave(sender As System.Object, e As System.EventArgs) Handles CheckBox4.MouseLeave
        Label20.Text = Nothing
    End Sub

    Private Sub CheckBox4_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles CheckBox4.MouseMove
        Label20.Text = "Every overlaping possible donor sequence is blasted to the acceptor sequence. Only those with the best bitscore are kept"
    End Sub

    Private Sub CheckBox1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles CheckBox1.MouseMove
        Label20.Text = "Overlaping possible donor sequences are compared to each other. The sequence(s) with the largest size is/are kept"
    End Sub

    ''' <summary>
    ''' Attached after the form title is final. Removes the first ComboBox1 item that equals,
    ''' case-insensitively, the closing form's text, which is read late-bound through sender.
    ''' </summary>
    Private Sub FormClosed1(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        For y = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.Items(y).ToString = sender.text Then
                ComboBox1.Items.RemoveAt(y)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs muscle with the command last stored by simplotter and parses muscle_aln into muscled
    ''' the same way, but does not touch muscleseqhash or acceptorshash. It runs off the UI thread
    ''' while sharing muscled with simplotter.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim msg As String = "echo Muscle alignment In Progress, please wait &" & muscle_command.ToString
        Form1.RunCommandCom(muscle_command.ToString, "", False, False)
        muscled.Clear()

        Dim objReader As New System.IO.StreamReader("muscle_aln")
        Dim oneline As String
        Dim id As String = Nothing 'xrisimopoieitai gia na kratisei to id tis seq kathe fora
        ' As in simplotter, reading stops at end of file or at the first empty line.
        Do
            oneline = objReader.ReadLine
            If Not oneline = Nothing Then
                Dim match_peak = oneline_regex.Match(oneline)
                oneline = oneline.Replace(Chr(13) & Chr(10), Nothing)
                If match_peak.Success Then
                    oneline = oneline.Replace(Chr(62), Nothing) ' ama einai onoma tis domi otan vrei Chr(62)=> kratise ola ta epomena ws onoma ews oti ksanavreis Chr(62)
                    id = oneline
                Else
                    oneline = oneline.Replace(Chr(13) & Chr(10), Nothing)
                    muscled.Item(id) = muscled.Item(id) & oneline
                End If
            End If

        Loop While Not oneline = Nothing
        objReader.Close()

    End Sub


End Class
