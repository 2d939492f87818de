' Copies what Panel3 shows into a bitmap and attaches it as a strip across the top of an open
' similarity-plot window, then keeps the strip's picture lined up with that window's chart X axis.
' Button11_Click builds the strip, a panel named "respanel" holding one PictureBox. It hooks
' resultsformResize to mouse moves, so the picture is realigned to the chart axis, and
' respanel_zoom to the mouse wheel, which changes the strip's height. Timer1 flashes ComboBox4
' until a real plot is chosen. The other handlers check and sort the number columns of
' DataGridView1, rebuild acceptorhash from Form1's grid, and set the gap flags. Option Compare
' Text makes every = and <> string test here ignore case, including the window-title and
' control-name matches.
Option Compare Text

Imports System.Text.RegularExpressions

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the latest Panel3 snapshot as its BackgroundImage, and the strip's PictureBox is given
    ''' that same Bitmap object as its Image.
    ''' </summary>
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Builds the snapshot first, with Panel3 briefly resized and then restored, and only then
    ''' looks for the target window, so the snapshot is made even if no window matches.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' A list with only one entry, or a selection at index 0, counts as no plot chosen;
        ' ComboBox4 then flashes until Timer1_Tick sees a real choice.
        If ComboBox4.Items.Count = 1 Or ComboBox4.SelectedIndex = 0 Then
            Timer1.Interval = 500
            Timer1.Enabled = True
        End If
        If ComboBox4.Items.Count = 1 Then
            MsgBox("Please perform a similarity plot first")
        Else
            If ComboBox4.SelectedIndex = 0 Then
                MsgBox("Please select a similarity plot to add the results")
                Exit Sub
            End If
            Dim maxx As Integer = 0
            Dim maxy As Integer = 0
            Dim chartwidth = Panel3.Width
            ' Scans Panel3's children for the lowest bottom edge, skipping newlabel3 and any child
            ' 80 pixels or taller, so tall children do not stretch the snapshot.
            For Each c As Control In Panel3.Controls
                If c.Name <> "newlabel3" Then
                    If c.Right > maxx Then
                        maxx = c.Right

                    End If
                    If c.Bottom > maxy And c.Height < 80 Then
                        maxy = c.Bottom
                    End If
                End If
                ' With CheckBox6 checked, the first child whose text matches query_for_ncbi sets
                ' the bounds by itself, replacing whatever the scan had found so far.
                If CheckBox6.Checked Then
                    Dim mm As Match = query_for_ncbi.Match(c.Text)
                    If mm.Success Then
                        maxy = c.Bottom
                        maxx = c.Right
                        Exit For
                    End If
                End If
            Next
            ' The snapshot width is fixed at 1000 pixels, and only the height comes from the scan.
            maxx = 1000
            ' This reduces to maxx plus the scrollbar width; with a 17-pixel scrollbar Panel3
            ' becomes 1017 wide, and with maxy 260 it becomes 277 high.
            Panel3.Width = Panel3.Width + (maxx - Panel3.Width) + SystemInformation.VerticalScrollBarWidth
            Panel3.Height = Panel3.Height + (maxy - Panel3.Height)
            Panel3.Height = maxy + SystemInformation.VerticalScrollBarWidth
            ' newlabel3 is hidden so it is not drawn into the snapshot, and it is shown again
            ' right after.
            newlabel3.Visible = False


            ' The scrollbar allowance is taken back off, so the bitmap is exactly maxx by maxy,
            ' for example 1000 by 260.
            Dim bm = New Bitmap(Panel3.Width - SystemInformation.VerticalScrollBarWidth, Panel3.Height - SystemInformation.VerticalScrollBarWidth)

            Panel3.DrawToBitmap(bm, Panel3.ClientRectangle)
            drawtobitmap_with_children(Panel3, bm)


            ' PictureBox4 gets the new bitmap before any old strip is removed, so disposing the
            ' old strip's image below does not touch this one.
            PictureBox4.BackgroundImage = bm

            PictureBox4.SizeMode = PictureBoxSizeMode.Normal
            PictureBox4.Width = maxx
            PictureBox4.Height = maxy
            newlabel3.Visible = True
            ' Restores Panel3 to a height of 354 and to the width saved in chartwidth before the
            ' resize.
            Panel3.Height = 354
            Panel3.Width = chartwidth
            Panel3.Visible = True

            Dim respanel As New Panel
            respanel.Height = 200
            respanel.Dock = DockStyle.Top
            respanel.SendToBack()
            respanel.Name = "respanel"
            AddHandler respanel.MouseMove, AddressOf resultsformResize
            AddHandler respanel.MouseWheel, AddressOf respanel_zoom
            AddHandler respanel.KeyDown, AddressOf chartKeyDown
            AddHandler respanel.KeyUp, AddressOf chartKeyUp

            ' plotwindowfound records whether the selected plot window was found. Any earlier strip in that
            ' window is removed first, so each window holds one strip.
            Dim plotwindowfound As Boolean = False
            ' The selected list text is compared with each open form's title, ignoring case, and
            ' the first match receives the strip.
            For Each f As Form In My.Application.OpenForms
                If f.Text = ComboBox4.Text Then
                    For Each c In f.Controls
                        If c.Name = "respanel" Then
                            f.Controls.Remove(c)
                            ' Disposing the strip leaves its picture's bitmap, so that goes too.
                            c.Controls(0).Image.Dispose()
                            c.Dispose()
                        End If
                    Next

                    f.Controls.Add(respanel)
                    respanel.BackColor = Color.White
                    ' String.Contains ignores Option Compare, so this name test keeps case.
                    For Each c In f.Controls
                        If c.Name.contains("paneli") Then
                            c.SendToBack()
                        End If
                    Next
                    Dim pb As New PictureBox

                    pb.SizeMode = PictureBoxSizeMode.StretchImage
                    pb.Image = PictureBox4.BackgroundImage
                    pb.Top = 0
                    pb.Height = 200
                    AddHandler pb.MouseMove, AddressOf resultsformResize
                    AddHandler pb.MouseWheel, AddressOf respanel_zoom
                    ' Only the first SplitContainer counts, and the first control in its Panel1 is
                    ' taken to be the chart.
                    For i = 0 To f.Controls.Count - 1
                        If f.Controls(i).GetType().ToString() = "System.Windows.Forms.SplitContainer" Then
                            Dim s As SplitContainer
                            s = f.Controls(i)
                            Dim chart1 As DataVisualization.Charting.Chart
                            chart1 = s.Panel1.Controls(0)
                            AddHandler chart1.MouseMove, AddressOf resultsformResize

                            Dim sequencelength As Integer
                            sequencelength = chart1.ChartAreas(0).AxisX.Maximum
                            ' The picture spans the pixels from axis value 0 to AxisX.Maximum; if
                            ' these are at 60 and 940, the picture has Left 60 and Width 880.
                            pb.Left = chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                            pb.Width = chart1.ChartAreas(0).AxisX.ValueToPixelPosition(sequencelength) - chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                            Exit For
                        End If
                    Next
                    respanel.Controls.Add(pb)
                    plotwindowfound = True
                Else
                    plotwindowfound = False
                End If
                Dim chart As DataVisualization.Charting.Chart
                Dim resultspanel As Panel
                For Each c2 As Control In resultsform.Controls
                    If c2.GetType().ToString() = "System.Windows.Forms.DataVisualization.Charting.Chart" Then
                        chart = c2
                    End If
                    If c2.Name.Contains("resultsform") Then
                        resultspanel = c2
                    End If
                Next

                ' Without this exit, a later window with a different title would reset plotwindowfound to
                ' False.
                If plotwindowfound = True Then
                    Exit For
                End If
            Next
            ' Reached with plotwindowfound False only when no open form's title matched.
            If plotwindowfound = False Then MsgBox("Please perform a similarity plot first")
            If plotwindowfound = True Then
                resultsform.Focus()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Realigns the strip's pictures to the chart axis in the same way as resultsformResize, but
    ''' without moving focus or buttons.
    ''' </summary>
    Private Sub resultsFormsizechange(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim sequencelength As Integer
        Dim chart1 As DataVisualization.Charting.Chart
        Dim thesplit As SplitContainer
        Dim hostform As Form = sender.findform()
        Dim wpos As Integer = 0
        Dim wwidth As Integer = 0
        ' The Double pixel positions are rounded into Integers; if no SplitContainer is found,
        ' wpos and wwidth stay 0.
        For i = 0 To hostform.Controls.Count - 1
            If hostform.Controls(i).GetType().ToString() = "System.Windows.Forms.SplitContainer" Then
                thesplit = hostform.Controls(i)
                chart1 = thesplit.Panel1.Controls(0)
                sequencelength = chart1.ChartAreas(0).AxisX.Maximum

                wpos = chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                wwidth = chart1.ChartAreas(0).AxisX.ValueToPixelPosition(sequencelength) - chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                Exit For
            End If
        Next
        For Each c1 As Object In hostform.Controls
            If c1.Name = "respanel" Then

                ' Each control in the strip is cast to PictureBox, so the strip is expected to
                ' hold only pictures.
                For Each c2 As PictureBox In c1.Controls
                    c2.Left = wpos
                    c2.Width = wwidth
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Runs on mouse moves over the strip, its picture and the chart, so the picture follows the
    ''' axis after any layout change without a resize event.
    ''' </summary>
    Private Sub resultsformResize(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        Dim hostform As Form = sender.findform()
        Dim wpos As Integer = 0
        Dim wwidth As Integer = 0
        Dim chart1 As DataVisualization.Charting.Chart = Nothing
        Dim thesplit As SplitContainer = Nothing
        For i = 0 To hostform.Controls.Count - 1
            If hostform.Controls(i).GetType().ToString() = "System.Windows.Forms.SplitContainer" Then
                thesplit = hostform.Controls(i)
                chart1 = thesplit.Panel1.Controls(0)
                Dim sequencelength As Integer
                sequencelength = chart1.ChartAreas(0).AxisX.Maximum
                wpos = chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                wwidth = chart1.ChartAreas(0).AxisX.ValueToPixelPosition(sequencelength) - chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
                Exit For
            End If
        Next
        For Each c1 As Object In hostform.Controls
            If c1.Name = "respanel" Then
                ' Focusing the strip sends wheel and key events to it, which respanel_zoom and the
                ' chart key handlers need.
                c1.focus()
                For Each c2 As PictureBox In c1.Controls
                    c2.Left = wpos

                    c2.Width = wwidth

                Next
            End If
        Next
        ' Moves the first of svbtn or helpbtn found in control order so that it sits 2 pixels
        ' above the bottom of the split container.
        For Each c As Object In hostform.Controls
            If c.name = "svbtn" Then
                c.Top = thesplit.Bottom - c.Height - 2
                Exit For
            ElseIf c.name = "helpbtn" Then
                c.Top = thesplit.Bottom - c.Height - 2

                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each wheel notch changes the strip and its picture by 5 pixels per picture; rolling forward
    ''' (positive Delta) shrinks them, and rolling back grows them.
    ''' </summary>
    Private Sub respanel_zoom(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If sender.name = "respanel" Then
            For Each c As PictureBox In sender.controls
                If e.Delta > 0 Then
                    c.Height -= 5
                    sender.Height -= 5
                Else
                    c.Height += 5
                    sender.Height += 5
                End If
            Next
        Else

        End If
    End Sub

    ''' <summary>
    ''' Switches the list colour between red and white on each tick, and stops on the first tick
    ''' that finds more than one entry and a selection other than index 0, leaving the colour white.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Timer1.Tick
        If ComboBox4.BackColor = Color.Red Then
            ComboBox4.BackColor = Color.White
        Else
            ComboBox4.BackColor = Color.Red
        End If

        If ComboBox4.Items.Count <> 1 And ComboBox4.SelectedIndex <> 0 Then
            Timer1.Enabled = False
            ComboBox4.BackColor = Color.White
        End If
    End Sub

    Private Sub blastselectmouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The new width is the mouse X minus the control's Left; for example, X 150 with Left 40
        ' gives a width of 110.
        sender.width = e.X - sender.left
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' Columns 2 and 3 accept digits only, so "-5" or "3.5" is rejected and the cell is
        ' emptied; an empty value skips the check.
        If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
            If DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value <> Nothing Then
                Dim x As String = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                For Each c As Char In x
                    If Not Char.IsDigit(c) And c <> ChrW(0) Then
                        MessageBox.Show("Please enter a valid number value.")
                        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = String.Empty
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sorts columns 2 and 3 by number, so "9" comes before "10"; equal values report 1.
    ''' </summary>
    Private Sub DataGridView1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridView1.SortCompare
        If e.Column.Index <> 2 And e.Column.Index <> 3 Then
            Exit Sub
        End If


        ' If either cell cannot be converted, for example when it is empty, Handled stays False
        ' and the grid's default comparison is used.
        Try
            e.SortResult = If(CDbl(e.CellValue1) < CDbl(e.CellValue2), -1, 1)
            e.Handled = True
        Catch
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Passes the click on to Form8's handler, using that form's default instance.
        Form8.Button6_Click(Nothing, Nothing)
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyValue = Keys.Delete Then
            ' Delete clears every selected cell, not only the current cell.
            For i = 0 To DataGridView1.SelectedCells.Count - 1
                DataGridView1.SelectedCells(i).Value = Nothing
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds acceptorhash from Form1's grid, keyed by acceptor name; Panel1 is hidden while this
    ''' runs.
    ''' </summary>
    Private Sub mode1()
        Panel1.Visible = False


        acceptorhash.Clear()

        curtop = 10
        colorcount = 0
        For i = 0 To Form1.DataGridView1.Rows.Count - 1
            Dim label As String = Form1.DataGridView1.Item(0, i).Value
            Dim thing As String = Form1.DataGridView1.Item(1, i).Value
            Dim blaststart As String = Form1.DataGridView1.Item(2, i).Value
            Dim blastend As String = Form1.DataGridView1.Item(3, i).Value

            ' Rows whose second column is Nothing or empty are skipped, since both compare equal
            ' to vbNullString.
            If thing = vbNullString Then
                Continue For
            End If


            Dim m = acceptor_regex.Match(thing)
            If m.Success Then
                Dim acceptorname As String = m.Groups(1).ToString
                ' Regex groups 2 and 3 are converted to Double, so text in these groups that is
                ' not a number throws.
                Dim acceptorleft As Double = m.Groups(2).ToString
                Dim acceptorright As Double = m.Groups(3).ToString

                ' Appends one entry per row, so a name that appears on several rows builds up a
                ' list; blastend "500" with 12 and 340 adds "500---12-->340 ".
                acceptorhash.Item(acceptorname) = acceptorhash.Item(acceptorname) & blastend & "---" & acceptorleft & "-->" & acceptorright & " "

            End If


        Next

        Panel1.Visible = True

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button becomes checked and when it becomes unchecked, and
    ''' this pair of buttons writes the same field.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RadioButton1.CheckedChanged
        gapvsgap = 1
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RadioButton2.CheckedChanged
        gapvsgap = 0
    End Sub

    ''' <summary>
    ''' Sets gapvsnongap to 1; RadioButton5 sets it back to 0.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RadioButton6.CheckedChanged
        gapvsnongap = 1
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RadioButton5.CheckedChanged
        gapvsnongap = 0
    End Sub

End Class
