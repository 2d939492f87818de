' Builds a sliding-window identity plot: the user checks sequences from Form1.Seqhash, picks a
' query, a window and a step, and Button3 plots one line per checked sequence against the query on
' Form6's chart, with a colored legend panel beside it. When lengths differ, or when the user
' asks, the selected sequences go out as FASTA to "for_muscle", muscle.exe is run through
' Form1.RunCommandCom, and "muscle_aln" is read back into muscled and Seqhash before plotting. The
' inputs are enabled by Button6 and disabled again by any list selection change, so Button6 must
' come before Button3. Once the chart is up, an Alt+click starts a selection band and a second
' Alt+click turns it into a BLAST link on Form5. The chart handlers share chkeydown, nowend,
' muscled and muscledbool with Button3.
Option Compare Text
Imports System.Text.RegularExpressions
Public Class Form7
    ''' <summary>
    ''' Index of the next fixed color that colorise hands out. Button3 resets it to 0 for each plot.
    ''' </summary>
    Public colorcount As Integer = 0
    ''' <summary>
    ''' Button3 assigns Form1.Seqhash, which is the same Hashtable object, so alignment results
    ''' written here also land in Form1's table.
    ''' </summary>
    Public Seqhash As System.Collections.Hashtable
    ''' <summary>
    ''' Set when lengths differ or the user chooses to align. Button3 then swaps total_sel_seqs for
    ''' the aligned sequences and clears the flag.
    ''' </summary>
    Dim difflengths As Boolean
    Dim muscle_command As String
    ''' <summary>
    ''' Maps each id in muscle_aln to its aligned sequence, built by joining all lines under that
    ''' id's header.
    ''' </summary>
    Public muscled As New System.Collections.Hashtable
    ''' <summary>
    ''' Matches a FASTA header: "&gt;" followed by at least one non-space character, which is
    ''' captured.
    ''' </summary>
    Dim oneline_regex As New System.Text.RegularExpressions.Regex("^>(\S+)")
    ''' <summary>
    ''' True from an Alt key press on the chart until chartKeyUp runs. While it is set, left clicks
    ''' draw or finish the selection band instead of naming the series.
    ''' </summary>
    Dim chkeydown As Boolean = False
    ''' <summary>
    ''' True while a "startlabel" band exists, between the first and the second Alt+click.
    ''' </summary>
    Dim nowend As Boolean = False
    Dim colorlist As New List(Of Color)
    ''' <summary>
    ''' Tells Rightmouse_onchart whether the current plot uses aligned sequences, which decides how
    ''' alignment columns map to sequence positions.
    ''' </summary>
    Dim muscledbool As Boolean = False
    ''' <summary>
    ''' Closing this form brings Form8 back and closes the chart form as well.
    ''' </summary>
    Private Sub Form7_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form8.Show()
        Form6.Close()
    End Sub
    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The plot inputs stay disabled until Button6 confirms at least two checked sequences.
        ComboBox1.Enabled = False
        TextBox5.Enabled = False
        TextBox6.Enabled = False
        CheckBox3.Enabled = False
        Button3.Enabled = False
        Button1.Enabled = False
        colorlist.Add(Color.Red)
        colorlist.Add(Color.RoyalBlue)
        colorlist.Add(Color.Orange)
        colorlist.Add(Color.LightGreen)
        colorlist.Add(Color.Yellow)
        colorlist.Add(Color.Purple)
        colorlist.Add(Color.Pink)
        colorlist.Add(Color.Green)
        colorlist.Add(Color.LightGray)
        colorlist.Add(Color.Olive)
        colorlist.Add(Color.Cyan)
        colorlist.Add(Color.Maroon)
        ' Every sequence name goes into both lists, and all of them start checked. Hashtable key
        ' order is unspecified, so the list order is not the order of the input file.
        For Each key In Form1.Seqhash.Keys
            CheckedListBox1.Items.Add(key)
            ComboBox1.Items.Add(key)
        Next
        For t As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(t, True)
        Next
        ComboBox1.SelectedIndex = -1
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ComboBox1.SelectedIndex = -1 Then
            MsgBox("Please select a query sequence")
            Exit Sub
        End If
        ' Val reads an empty or non-numeric box as 0. A step below 1 never moves the window on, and
        ' a window below 1 holds no column.
        If Val(TextBox6.Text) < 1 Or Val(TextBox5.Text) < 1 Then
            MsgBox("Please enter a valid number")
            Exit Sub
        End If
        ' Any previous chart form is disposed and its chart areas, legends, series and legend
        ' panel are emptied before a new plot is built.
        CheckedListBox1.Visible = False
        Form6.Visible = False
        Form6.Dispose()
        colorcount = 0
        muscled.Clear()
        muscledbool = False
        Seqhash = Form1.Seqhash
        Form6.Chart1.ChartAreas.Clear()
        Form6.Chart1.Legends.Clear()
        Form6.Chart1.Series.Clear()
        For Each ctl As Control In Form6.SplitContainer1.Panel2.Controls
            Form6.SplitContainer1.Panel2.Controls.Remove(ctl)
        Next
        Dim key As String
        Dim query_name As String = Nothing
        Dim chosen_name As String = Nothing
        Dim seq_name As String = Nothing
        Dim currentseq As String = Nothing
        Dim shortname As String = Nothing
        Dim total_sel_names As New List(Of String)
        Dim total_sel_seqs As New List(Of String)
        Dim total_sel_shortnames As New List(Of String)
        Dim querylen As Integer
        total_sel_seqs.Clear()
        ' The query is the first list item whose text equals the combo selection. querylen is the
        ' unaligned length here and is read again after alignment.
        For t As Integer = 0 To CheckedListBox1.Items.Count - 1
            If CheckedListBox1.Items(t).ToString = ComboBox1.SelectedItem.ToString Then
                query_name = CheckedListBox1.Items(t).ToString
                currentseq = Seqhash.Item(query_name)
                chosen_name = CheckedListBox1.Items(t).ToString
                querylen = Len(currentseq)
                Exit For
            End If
        Next
        ' Three parallel lists are filled in list order for the checked items, so index k refers
        ' to the same sequence in all three. Names and short names hold the same text. The query
        ' is included if it is checked.
        For t As Integer = 0 To CheckedListBox1.Items.Count - 1
            ' Setting SelectedItem raises SelectedValueChanged, which disables the inputs. They
            ' are enabled again at the end of this method.
            CheckedListBox1.SelectedItem = CheckedListBox1.Items(t)
            If CheckedListBox1.GetItemChecked(t) = True Then
                key = CheckedListBox1.Items(t).ToString
                seq_name = Seqhash.Item(key)
                shortname = CheckedListBox1.Items(t).ToString
                total_sel_names.Add(key)
                total_sel_seqs.Add(seq_name)
                total_sel_shortnames.Add(shortname)
            End If
        Next
        Dim alignseq As New List(Of String)
        Dim muscle As Boolean = False
        alignseq.Clear()
        difflengths = False
        ' The first selected sequence whose length differs from the query's raises the prompt. For
        ' example, a 500-column query against a 498-column sequence asks. No stops the plot. Yes
        ' aligns all selected sequences once and leaves the loop.
        For Each sequence As String In total_sel_seqs
            If Not Len(sequence) = querylen Then
                difflengths = True
                Dim alignanswer As Integer = MessageBox.Show("Sequences have different lengths, would you like to align them with muscle?", "Sequence size error", MessageBoxButtons.YesNo)
                If alignanswer = DialogResult.No Then
                    MessageBox.Show("Please ensure that your input file contains aligned sequences")
                    CheckedListBox1.Visible = True
                    muscledbool = False
                    Exit Sub
                End If
                If alignanswer = DialogResult.Yes Then
                    ' Each sequence is written as a ">" header line followed by one sequence line.
                    ' The file is ASCII and is overwritten each time.
                    Dim sw As New System.IO.StreamWriter("for_muscle", False, System.Text.Encoding.ASCII)
                    For t As Integer = 0 To total_sel_names.Count - 1
                        sw.WriteLine(">" & total_sel_names(t))
                        sw.WriteLine(total_sel_seqs(t))
                    Next
                    sw.Close()
                    muscle_command = "muscle.exe -in for_muscle -out muscle_aln"
                    Dim muscle_cmd As String = "echo Muscle alignment In Progress, please wait &" & muscle_command
                    Form1.RunCommandCom(muscle_command, "", False, False)
                    muscledbool = True
                    muscle = True
                    muscled.Clear()
                    Exit For
                End If
            End If
        Next
        ' When all lengths already match, the user can still ask to align. Setting difflengths
        ' here makes the aligned sequences replace the originals below.
        If Not difflengths = True Then
            Dim alignboxans As Integer = MessageBox.Show("Sequences have the same length. It is assumed that they are aligned. If not, would you like to align them with muscle?", "Sequence alignment", MessageBoxButtons.YesNo)
            If alignboxans = DialogResult.No Then

            End If
            If alignboxans = DialogResult.Yes Then
                Dim sw As New System.IO.StreamWriter("for_muscle", False, System.Text.Encoding.ASCII)
                For t As Integer = 0 To total_sel_names.Count - 1
                    sw.WriteLine(">" & total_sel_names(t))
                    sw.WriteLine(total_sel_seqs(t))
                Next
                sw.Close()
                muscle_command = "muscle.exe -in for_muscle -out muscle_aln"
                Dim muscle_cmd As String = "echo Muscle alignment In Progress, please wait &" & muscle_command
                Form1.RunCommandCom(muscle_command, "", False, False)
                muscledbool = True
                muscle = True
                muscled.Clear()
                difflengths = True
            End If
        End If
        Dim id As String = Nothing
        ' When muscle_aln is missing after the run, the method stops before touching the chart.
        If muscle Then
            Dim alignagain As Boolean = False
            total_sel_seqs.Clear()
            muscle = False
            Dim musclealn As System.IO.StreamReader
            If My.Computer.FileSystem.FileExists("muscle_aln") = True Then
            Else
                MsgBox("Muscle has been stopped unexpectedly")
                Exit Sub
            End If
            musclealn = New System.IO.StreamReader("muscle_aln")
            id = Nothing
            Dim line As String
            ' Header lines start a new id, and every other line is appended to that id in muscled
            ' and copied into Seqhash. Appending to a missing entry treats Nothing as "". Under VB
            ' comparison Nothing equals "", so reading stops at end of file and also at the first
            ' empty line.
            Do
                line = musclealn.ReadLine
                If line = Nothing Then
                    Continue Do
                End If
                Dim match As Match = oneline_regex.Match(line)
                line = line.Replace(vbCrLf, vbNullString)
                If match.Success Then
                    line = line.Replace(">", vbNullString)
                    id = line
                    Seqhash.Item(id) = Nothing
                Else
                    line = line.Replace(vbCrLf, vbNullString)
                    muscled.Item(id) &= line
                    Seqhash.Item(id) = muscled.Item(id)
                End If
            Loop Until line = Nothing
            musclealn.Close()
            ' From here on, the query slice and the X axis use the aligned query, so windows run
            ' over alignment columns.
            currentseq = Seqhash.Item(query_name)
            querylen = Len(Seqhash.Item(query_name))
            ' alignseq follows total_sel_names order, so it stays index-aligned with the name and
            ' short-name lists.
            For k As Integer = 0 To total_sel_names.Count - 1
                alignseq.Add(muscled.Item(total_sel_names(k)))
            Next
        End If
        If difflengths = True Then
            difflengths = False
            total_sel_seqs.Clear()
            For k As Integer = 0 To alignseq.Count - 1
                total_sel_seqs.Add(alignseq(k))
            Next
        End If
        AddHandler Form6.SizeChanged, AddressOf resultsFormsizechange
        Form6.Width = 700
        Form6.Height = 450
        Form6.Visible = True
        Form6.Name = chosen_name
        Form6.Text = chosen_name
        Form6.Chart1.BorderlineColor = Color.Black
        Form6.Chart1.BorderlineWidth = 2
        AddHandler Form6.Chart1.MouseMove, AddressOf chart_MouseMove
        AddHandler Form6.Chart1.MouseDown, AddressOf Chartzoom_and_value
        AddHandler Form6.Chart1.Click, AddressOf Rightmouse_onchart
        AddHandler Form6.Chart1.KeyDown, AddressOf chartKeyDown
        AddHandler Form6.Chart1.KeyUp, AddressOf chartKeyUp
        ' Only this one area exists, and every handler below uses ChartAreas(0).
        Form6.Chart1.ChartAreas.Add("zero_area")
        ' "Part" holds each window's center position and "p-distance" holds its percent identity.
        Dim pidentity_datatable As New DataTable
        pidentity_datatable.Columns.Add("Part", GetType(System.Int32))
        pidentity_datatable.Columns.Add("p-distance", GetType(System.Double))
        Form6.Chart1.Legends.Add("Default")
        Dim mypanel As Panel = Form6.SplitContainer1.Panel2
        mypanel.Width = 300
        mypanel.BackColor = Color.Silver
        mypanel.AutoScroll = True
        mypanel.HorizontalScroll.Enabled = True
        mypanel.VerticalScroll.Enabled = True
        mypanel.BorderStyle = BorderStyle.FixedSingle
        ' The query is removed from all three lists so it is not plotted against itself. Exit For
        ' stops the scan once indices have shifted. If the query was unchecked, nothing is
        ' removed.
        For u As Integer = 0 To total_sel_seqs.Count - 1
            If total_sel_names(u) = query_name Then
                total_sel_names.RemoveAt(u)
                total_sel_seqs.RemoveAt(u)
                total_sel_shortnames.RemoveAt(u)
                Exit For
            End If
        Next
        ' Series i, panel label i and, later, swatch i all describe the same sequence, and
        ' Rightmouse_legend relies on that index match.
        For i As Integer = 0 To total_sel_seqs.Count - 1
            Dim seqlabel As New Label()
            seqlabel.AutoSize = True
            seqlabel.Height = 20
            seqlabel.Left = 0
            seqlabel.Top = 20 * i
            colorise(seqlabel)
            mypanel.Controls.Add(seqlabel)
            Form6.Chart1.Series.Add("Series" & CStr(i))
            Form6.Chart1.Series(i).Legend = "Default"
            Form6.Chart1.Series(i).LegendText = total_sel_shortnames(i)
            seqlabel.Text = total_sel_shortnames(i)
            ' The new label is the last control in the panel and its text always contains its own
            ' legend text. The loop therefore ends having copied that label's own colorise color,
            ' even if an earlier label also matched.
            For n As Integer = 0 To mypanel.Controls.Count - 1
                If Form6.SplitContainer1.Panel2.Controls(n).Text.Contains(Form6.Chart1.Series(i).LegendText) Then
                    Form6.Chart1.Series(i).Color = Form6.SplitContainer1.Panel2.Controls(n).BackColor
                    seqlabel.ForeColor = Form6.SplitContainer1.Panel2.Controls(n).BackColor
                End If
            Next
            Form6.Chart1.Legends.Add(Form6.Chart1.Series(i).LegendText)
            seqlabel.Text = total_sel_shortnames(i)
            pidentity_datatable.Rows.Clear()
            Dim seqstart As Integer = 0
            Dim windowsize As Integer = Val(TextBox6.Text)
            Dim stepsize As Integer = Val(TextBox5.Text)
            ' Windows start at 0 and advance by the step while they end strictly before the
            ' sequence end. For example, a length of 100, a window of 20 and a step of 10 give
            ' starts 0 to 70, so 8 points are plotted at centers 10 to 80.
            While seqstart + windowsize < Len(total_sel_seqs(i))
                ' currentseqslice comes from the plotted sequence and currentqueryslice from the
                ' query. Substring throws if the query is shorter than seqstart + windowsize.
                Dim currentseqslice As String = total_sel_seqs(i).Substring(seqstart, windowsize)
                Dim currentqueryslice As String = currentseq.Substring(seqstart, windowsize)
                Dim matches As Integer = 0
                Dim lengthofslice As Integer = Len(currentseqslice)
                ' matches counts matching columns, so the plotted value is percent identity.
                ' With Ignore Gaps, any column with a gap on either side is left out of the
                ' denominator. Without it, only gap-gap columns are left out, identical letters
                ' score 1, gap against letter adds Form9.gapvsnongap, and two different letters
                ' add 0. Example: a window of 10 with 7 matches, 1 gap-gap column and 2 mismatches
                ' gives 7/9 = 77.8%.
                For pp As Integer = 0 To Len(currentseqslice) - 1
                    Dim seqletter As String = currentseqslice.Substring(pp, 1)
                    Dim queryletter As String = currentqueryslice.Substring(pp, 1)
                    If CheckBox3.Checked Then
                        If seqletter = "-" Or queryletter = "-" Then
                            lengthofslice = lengthofslice - 1
                        Else
                            If seqletter = queryletter Then
                                matches += 1
                            End If
                        End If
                    Else
                        If seqletter = queryletter Then
                            If seqletter = "-" And queryletter = "-" Then
                                lengthofslice = lengthofslice - 1
                            Else
                                matches += 1
                            End If
                        Else
                            If (seqletter = "-" And Not queryletter = "-") Or (queryletter = "-" And Not seqletter = "-") Then
                                matches = matches + Form9.gapvsnongap
                            End If
                        End If
                    End If
                Next
                ' VB's / on integers yields a Double. If every column was left out, 0 / 0 gives
                ' NaN instead of raising an error.
                Dim pidentitydbl As Double = matches / lengthofslice
                ' windowsize / 2 is a floating division, so an odd window gives a .5 center that
                ' the Int32 "Part" column has to convert.
                pidentity_datatable.Rows.Add(seqstart + (windowsize / 2), pidentitydbl * 100)
                seqstart = seqstart + stepsize
            End While
            ' The X axis spans 0 to the query length (aligned when alignment ran) and Y spans 0 to
            ' 100 percent in steps of 10. The same values are applied on every pass.
            With Form6.Chart1.ChartAreas(0)
                .AxisX.Minimum = 0
                .AxisX.Maximum = querylen
                .AxisY.Minimum = 0
                .AxisY.Maximum = 1
                .AxisY.Maximum = 100
                .AxisY.Interval = 10
                .AxisX.Title = "Position" & vbCrLf & vbCrLf & Form6.Text & vbCrLf & "Step: " & TextBox5.Text & " -  Window: " & TextBox6.Text
                .AxisY.Title = "Similarity"
                .AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
                .AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
            End With
            With Form6.Chart1.Series(i)
                .Points.DataBind(pidentity_datatable.DefaultView, "Part", "p-distance", Nothing)
                .ChartType = DataVisualization.Charting.SeriesChartType.Line
                .BorderWidth = 1
            End With
            ' Setting SelectedIndex raises SelectedValueChanged, which disables the inputs again.
            ' The block after the loop re-enables them.
            CheckedListBox1.SelectedIndex = 0
            CheckedListBox1.Visible = True
            Form6.Show()
        Next
        Form6.Text = chosen_name
        ' The chart's own legends are dropped, and the silver panel serves as the legend instead.
        Form6.Chart1.Legends.Clear()
        Dim j As Integer = 0
        ' A copy of the list: Mono's enumerator would go on over the swatches added below.
        For Each label As Label In New ArrayList(mypanel.Controls)
            ' Each swatch is named with the index j of its series and painted in its label's
            ' color. The label itself turns black on silver and moves right by 20 pixels to make
            ' room.
            Dim new_col_label As New Label
            new_col_label.AutoSize = False
            new_col_label.Text = "----"
            new_col_label.Width = 20
            new_col_label.Height = 13
            new_col_label.Name = j
            new_col_label.Left = 0
            new_col_label.Top = label.Top
            new_col_label.BackColor = label.ForeColor
            new_col_label.ForeColor = new_col_label.BackColor
            AddHandler new_col_label.Click, AddressOf Rightmouse_legend
            label.BackColor = Color.Silver
            label.ForeColor = Color.Black
            With label
                .Left = .Left + 20
            End With
            mypanel.Controls.Add(new_col_label)
            label.TextAlign = ContentAlignment.MiddleLeft
            j += 1
        Next
        ' The panel shrinks to the widest control plus 20 pixels, but only when that is under its
        ' 300-pixel starting width.
        Dim maxwidth As Integer = 0
        For Each control As Control In mypanel.Controls
            If control.Width + 20 > maxwidth Then
                maxwidth = control.Width + 20
            End If
        Next
        If maxwidth < 300 Then
            mypanel.Width = maxwidth
        End If
        Button5.Enabled = True
        ComboBox1.Enabled = True
        TextBox5.Enabled = True
        TextBox6.Enabled = True
        CheckBox3.Enabled = True
        Button3.Enabled = True
        Button1.Enabled = True
        ' The save button is placed 2 pixels above the bottom of the split container and anchored
        ' bottom-left so it follows resizing.
        Dim MyButton As Button = New Button()
        MyButton.Parent = Form6
        MyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        MyButton.Text = "Save Image"
        MyButton.AutoSize = True
        MyButton.Left = 2
        MyButton.Top = Form6.SplitContainer1.Bottom - MyButton.Height - 2
        MyButton.Name = "svbtn"
        MyButton.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
        MyButton.BackColor = Color.White
        MyButton.Cursor = Cursors.Hand
        AddHandler MyButton.Click, AddressOf Form6.svbtn_Click
        Form6.Controls.Add(MyButton)
        MyButton.BringToFront()
    End Sub
    ''' <summary>
    ''' The first Chart among the sender's controls gives the pixel span from X = 0 to the axis
    ''' maximum. Every PictureBox inside a control named "respanel" is then stretched over that
    ''' span. For example, 0 at 60 px and the maximum at 560 px give Left 60 and Width 500. Without
    ''' a chart, both values stay 0.
    ''' </summary>
    Private Sub resultsFormsizechange(ByVal sender As Object, ByVal e As EventArgs)
        Dim new_startpos As Integer = 0
        Dim new_windowsize As Integer = 0
        For i = 0 To sender.Controls.Count - 1
            If sender.Controls(i).GetType().ToString = "System.Windows.Forms.DataVisualization.Charting.Chart" Then
                Dim thischart As DataVisualization.Charting.Chart = sender.Controls(i)
                Dim chartxmax As Integer = thischart.ChartAreas(0).AxisX.Maximum
                new_startpos = thischart.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                new_windowsize = thischart.ChartAreas(0).AxisX.ValueToPixelPosition(chartxmax) - thischart.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                Exit For
            End If
        Next
        For Each ctrl In sender.controls
            If ctrl.Name = "respanel" Then
                For Each pb As PictureBox In ctrl.Controls
                    pb.Left = new_startpos
                    pb.Width = new_windowsize
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Moving over the chart gives it focus and turns on KeyPreview, so chartKeyDown and chartKeyUp
    ''' receive the Alt key. While Alt is held, the band stretches to the pointer and shows its span
    ''' in axis units, but only while the pointer is left of the axis maximum.
    ''' </summary>
    Private Sub chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        sender.ChartAreas(0).CursorX.IsUserEnabled = True
        sender.ChartAreas(0).CursorY.IsUserEnabled = True
        Dim currentchart As DataVisualization.Charting.Chart = sender
        Dim chartform As Form = currentchart.FindForm
        chartform.KeyPreview = True
        currentchart.Focus()
        If chkeydown Then
            Dim myform As Form = sender.FindForm()
            For Each ctrl In myform.Controls
                If ctrl.name = "startlabel" And currentchart.ChartAreas(0).AxisX.PixelPositionToValue(e.X) < currentchart.ChartAreas(0).AxisX.Maximum Then
                    ctrl.forecolor = Color.White
                    ctrl.text = CInt(currentchart.ChartAreas(0).AxisX.PixelPositionToValue(ctrl.left)) & " - " & CInt(currentchart.ChartAreas(0).AxisX.PixelPositionToValue(e.X))
                    ctrl.width = e.X - ctrl.left
                End If
            Next
        End If
        currentchart.Focus()
    End Sub
    ''' <summary>
    ''' On each mouse down, range selection is turned on for both cursors and the selection is
    ''' painted aqua.
    ''' </summary>
    Private Sub Chartzoom_and_value(ByVal sender As Object, ByVal e As EventArgs)
        sender.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        sender.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        sender.ChartAreas(0).CursorX.SelectionColor = Color.Aqua
        sender.ChartAreas(0).CursorY.SelectionColor = Color.Aqua
    End Sub
    ''' <summary>
    ''' This handler is attached to Click. Right shows the cursor position when it is not at 0 or at
    ''' the reset value -1. Middle resets the cursors and the zoom. Left either names the clicked
    ''' series or, with Alt held, starts or finishes the BLAST selection band.
    ''' </summary>
    Private Sub Rightmouse_onchart(ByVal sender As DataVisualization.Charting.Chart, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            sender.ChartAreas(0).CursorX.IsUserEnabled = True
            sender.ChartAreas(0).CursorY.IsUserEnabled = True
            sender.ChartAreas(0).CursorX.SelectionColor = Color.Aqua
            sender.ChartAreas(0).CursorY.SelectionColor = Color.Aqua
            If Not sender.ChartAreas(0).CursorX.Position = 0 And Not sender.ChartAreas(0).CursorX.Position = -1 And Not sender.ChartAreas(0).CursorX.Position = 0 Then
                MsgBox("Position: " & sender.ChartAreas(0).CursorX.Position & vbCrLf & "Similarity: " & sender.ChartAreas(0).CursorY.Position & "%")
            End If
        End If
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            sender.ChartAreas(0).CursorX.SetCursorPosition(-1)
            sender.ChartAreas(0).CursorY.SetCursorPosition(-1)
            sender.ChartAreas(0).AxisX.ScaleView.ZoomReset()
            sender.ChartAreas(0).AxisY.ScaleView.ZoomReset()
        End If
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If Not chkeydown Then
                    Dim seqhit As Integer = 0
                    Dim seqselname As String = Nothing
                    Dim chartareaname As String = Nothing
                    Try
                        ' Only a hit on a data point (PointIndex >= 0) shows the series name. Any
                        ' other click ends the method, and errors from the hit test are ignored.
                        Dim MouseClickPosition As DataVisualization.Charting.HitTestResult = sender.HitTest(e.X, e.Y)
                        seqhit = MouseClickPosition.PointIndex
                        If seqhit >= 0 Then
                            seqselname = MouseClickPosition.Series.LegendText
                            chartareaname = MouseClickPosition.ChartArea.Name
                            MsgBox(seqselname)
                        Else
                            Exit Sub
                        End If
                    Catch ex As Exception
                    End Try

                End If
                If chkeydown And Not nowend Then
                    Dim startlabel As New Label
                    startlabel.Width = 1
                    ' The band is as tall as Y = 0 to Y = 10 on the axis, so it covers the lowest
                    ' tenth of the plot. Its top is offset by the split container's top to convert
                    ' to form coordinates.
                    startlabel.Height = CInt(sender.ChartAreas(0).AxisY.ValueToPixelPosition(0)) - CInt(sender.ChartAreas(0).AxisY.ValueToPixelPosition(10))
                    startlabel.Name = "startlabel"
                    startlabel.Top = CInt(sender.ChartAreas(0).AxisY.ValueToPixelPosition(10)) + Form6.SplitContainer1.Top
                    startlabel.TextAlign = ContentAlignment.MiddleCenter
                    startlabel.BackColor = Color.MediumPurple
                    startlabel.BorderStyle = BorderStyle.FixedSingle
                    startlabel.Visible = True
                    startlabel.Left = e.X
                    AddHandler startlabel.MouseMove, AddressOf blastselectmouse
                    Dim myform As Form = sender.FindForm()
                    myform.Controls.Add(startlabel)
                    startlabel.BringToFront()
                    nowend = True
                    sender.Focus()
                Else
                    If nowend = True Then
                        Dim myform As Form = sender.FindForm()
                        For Each ctrl In myform.Controls
                            If ctrl.name = "startlabel" Then
                                ' The band's left and right pixels become alignment columns, which
                                ' the Integer targets round.
                                Dim sel_start As Integer = sender.ChartAreas(0).AxisX.PixelPositionToValue(ctrl.left)
                                Dim sel_end As Integer = sender.ChartAreas(0).AxisX.PixelPositionToValue(ctrl.width + ctrl.left)
                                Dim completeseq As String = Form6.Text
                                Dim idname As String = completeseq.Replace(">", "")
                                ' The sequence is looked up by the form caption, which Button3 set
                                ' to the query name.
                                completeseq = Form1.Seqhash.Item(completeseq)
                                Dim start_part As Integer
                                Dim end_part As Integer
                                ' In aligned mode, gaps are dropped before counting to get
                                ' sequence positions. For example, "AC-GT-A" with columns 2 to 5
                                ' has "AC" before the band, so it starts at 3. The slice "-GT"
                                ' holds 2 letters, so it ends at 4.
                                If muscledbool Then
                                    completeseq = muscled.Item(idname)
                                    Dim seqpart_bef As String = completeseq.Substring(0, sel_start)
                                    Dim seqpart As String = completeseq.Substring(sel_start, sel_end - sel_start)
                                    seqpart_bef = seqpart_bef.Replace("-", "")
                                    start_part = seqpart_bef.Length + 1
                                    seqpart = seqpart.Replace("-", "")
                                    end_part = seqpart.Length + seqpart_bef.Length
                                Else
                                    ' Column sel_start is position sel_start + 1, as after alignment.
                                    start_part = sel_start + 1
                                    end_part = sel_end
                                End If

                                Form5.LinkLabel1.Text = "Click here to perform a BLASTn on NCBI using the following sequence as query:" & vbCrLf & vbCrLf & "Accession Number: " & idname & vbCrLf & vbCrLf & "Alignment Sequence part: " & sel_start & " - " & sel_end & vbCrLf & "Sequence part: " & start_part & " - " & end_part
                                Form5.LinkLabel1.Links.Clear()
                                ' The link query is the alignment slice without its gap characters.
                                ' Links.Add(6, 4, ...) makes characters 6 to 9 of the label text,
                                ' the word "here", the clickable part.
                                Dim blastseq As String = completeseq.Substring(sel_start, sel_end - sel_start).Replace("-", "")
                                Form5.LinkLabel1.Links.Add(6, 4, "http://blast.ncbi.nlm.nih.gov/Blast.cgi?PROGRAM=blastn&PAGE_TYPE=BlastSearch&LINK_LOC=blasthome&QUERY=" & blastseq & "&DATABASE=nr&EXPECT=1e-10&PROGRAM=blastn&PAGE=Nucleotides&CMD=web")
                                Form5.Text = "BLAST NOW From: " & sel_start & " to: " & sel_end
                                Form5.Visible = True
                                Form5.BringToFront()
                                Form5.Focus()
                                Exit For
                            End If
                        Next
                        ' The band is removed and both flags are cleared, so the next Alt+click
                        ' starts a new selection.
                        chartKeyUp(sender, Nothing)
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failed selection is told and its band taken away.
            MsgBox("The selected region could not be used: " & ex.Message)
            chartKeyUp(sender, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Also called directly with e = Nothing, which works because e is never read. Only the first
    ''' "startlabel" found is removed.
    ''' </summary>
    Sub chartKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        chkeydown = False
        Dim myform As Form = sender.findform
        For Each ctrl In myform.Controls
            If ctrl.name = "startlabel" Then
                myform.Controls.Remove(ctrl)
                Exit For
            End If
        Next
        nowend = False
        sender.cursor = System.Windows.Forms.Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Stretches the band when the pointer moves over the band itself, setting its width to the
    ''' pointer X minus its Left.
    ''' </summary>
    Private Sub blastselectmouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        sender.width = e.X - sender.left
    End Sub
    ''' <summary>
    ''' The swatch's Name holds its series index. Right click picks a new color for both, then runs
    ''' Form9's Button12, Button11 and Button13 handlers in that order if Form6 has a "respanel"
    ''' control, ignoring any error.
    ''' </summary>
    Private Sub Rightmouse_legend(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim currentform As Form = Form6
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim index As Integer = sender.name
                Form6.Chart1.Series(index).Color = ColorDialog1.Color
                sender.backcolor = ColorDialog1.Color
                sender.forecolor = ColorDialog1.Color
                For Each ctrl In Form6.Controls
                    If ctrl.name = "respanel" Then
                        Try
                            Form9.Button12_Click(Nothing, Nothing)
                            Form9.Button11_Click(Nothing, Nothing)
                            Form9.Button13_Click(Nothing, Nothing)
                        Catch ex As Exception
                        End Try
                    End If
                Next
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ' Left click toggles the series between hidden and shown. Only BackColor goes
            ' transparent, so ForeColor keeps the color to restore.
            Dim index As Integer = sender.name
            If Form6.Chart1.Series(index).Color = Color.Transparent Then
                Form6.Chart1.Series(index).Color = sender.forecolor
                sender.backcolor = sender.forecolor
            Else
                Form6.Chart1.Series(index).Color = Color.Transparent
                sender.backcolor = Color.Transparent
            End If
        End If
    End Sub
    ''' <summary>
    ''' Alt arms the band selection and shows a hand cursor. Ctrl+S resets both cursors to -1 before
    ''' calling Form9's Button1 handler.
    ''' </summary>
    Sub chartKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.Alt Then
            sender.cursor = System.Windows.Forms.Cursors.Hand
            chkeydown = True
        End If
        If e.KeyCode = Keys.S AndAlso e.Control Then
            Form6.Chart1.ChartAreas(0).CursorX.SetCursorPosition(-1)
            Form6.Chart1.ChartAreas(0).CursorY.SetCursorPosition(-1)
            Form9.Button1_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Fixed colors serve while colorcount is below Count - 1, so labels 1 to 11 take colorlist(0)
    ''' to colorlist(10). Later labels get random channels from 0 to 253 with alpha 254. The
    ''' returned "" is not used by its caller.
    ''' </summary>
    Function colorise(ByVal lebel As Label)
        If colorlist.Count - 1 > colorcount Then
            lebel.BackColor = colorlist.Item(colorcount)
            lebel.ForeColor = lebel.BackColor
            colorcount += 1
        Else
            Randomize()
            Dim number1 As Integer = Int((254 * Rnd()) + 0)
            Randomize()
            Dim red As Integer = Int((254 * Rnd()) + 0)
            Randomize()
            Dim green As Integer = Int((254 * Rnd()) + 0)
            Randomize()
            Dim blue As Integer = Int((254 * Rnd()) + 0)
            lebel.BackColor = Color.FromArgb(254, red, green, blue)
            lebel.ForeColor = lebel.BackColor
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Disposing the form ends this session, and Form8 is shown in its place.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Dispose()
        Form8.Show()
    End Sub
    ''' <summary>
    ''' Clears the query, disables the plot inputs by calling the selection handler and checks every
    ''' item. Button6 has to be pressed again before plotting.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ComboBox1.Text = ""
        CheckedListBox1_SelectedValueChanged(Nothing, Nothing)
        For t As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(t, True)
        Next
    End Sub
    ''' <summary>
    ''' The same as Button2, but it unchecks every item.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ComboBox1.Text = ""
        CheckedListBox1_SelectedValueChanged(Nothing, Nothing)
        For t As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(t, False)
        Next
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Form9.Visible = True
    End Sub
    ''' <summary>
    ''' Selects the first item whose text starts with the typed text. String.StartsWith ignores
    ''' Option Compare Text, and empty text matches the first item. The selection change disables
    ''' the plot inputs.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        For Each Item In CheckedListBox1.Items
            If Item.ToString.StartsWith(TextBox1.Text) Then
                CheckedListBox1.SelectedItem = Item
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Plotting needs at least two checked sequences. The query list is refilled with only the
    ''' checked items, so the chosen query is always among the plotted set.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If CheckedListBox1.CheckedItems.Count = 0 Or CheckedListBox1.CheckedItems.Count = 1 Then
            MsgBox("Please select at least 2 sequences before you proceed.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ComboBox1.Text = ""
        ComboBox1.Enabled = True
        TextBox5.Enabled = True
        TextBox6.Enabled = True
        CheckBox3.Enabled = True
        Button3.Enabled = True
        Button1.Enabled = True
        ComboBox1.SelectedText = ""
        ComboBox1.SelectedIndex = -1
        ComboBox1.Items.Clear()
        For i As Integer = 0 To CheckedListBox1.CheckedItems.Count - 1
            ComboBox1.Items.Add(CheckedListBox1.CheckedItems(i))
        Next
    End Sub
    ''' <summary>
    ''' Any change of list selection disables the plot inputs, so the user must confirm the set
    ''' again with Button6.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedValueChanged
        ComboBox1.Enabled = False
        TextBox5.Enabled = False
        TextBox6.Enabled = False
        CheckBox3.Enabled = False
        Button3.Enabled = False
        Button1.Enabled = False
    End Sub
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
    End Sub
    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint
    End Sub
End Class
