' Handles the results form's startup, places its controls in code, and attaches interaction logic
' to charts and help labels. chartKeyDown sets the shared chkeydown flag while Alt is held;
' chart_MouseMove reads that flag to stretch a label named "startlabel" over the chart; chartKeyUp
' clears the flag and removes that label. Ctrl+S on a chart window selects that window's entry in
' ComboBox4 and runs Button4_Click. Option Compare Text makes the string equality tests with = in
' this file case-insensitive, including the caption and "startlabel" name checks.
Option Compare Text

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses attach handlers to these controls; fixcontrols positions
    ''' most of them.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button

    ''' <summary>
    ''' Removes the first ComboBox4 entry whose text equals the closing window's caption. Exit For
    ''' is required because removing from Items while a For Each is still enumerating it would
    ''' throw. If the list ends up empty, setting SelectedIndex to 0 throws.
    ''' </summary>
    Private Sub resultsFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        For Each item In ComboBox4.Items
            If item.ToString = sender.text Then ComboBox4.Items.Remove(item) : Exit For
        Next
        ComboBox4.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Holding Alt switches to the hand cursor and sets chkeydown for chart_MouseMove. Ctrl+S
    ''' resets the cursors of direct child charts, then finds the ComboBox4 entry matching the
    ''' window caption, uses that caption as the default save file name, and calls Button4_Click
    ''' with Nothing arguments.
    ''' </summary>
    Private Sub chartKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.Alt Then sender.cursor = Cursors.Hand : chkeydown = True
        If e.KeyCode = Keys.S AndAlso e.Control Then
            For j = 0 To sender.controls.count - 1
                ' The full type name is compared as a string, so only controls whose exact type is
                ' Chart are matched, not subclasses.
                If sender.controls.item(j).GetType.ToString = "System.Windows.Forms.DataVisualization.Charting.Chart" Then
                    sender.Controls.Item(j).ChartAreas(0).CursorX.SetCursorPosition(-1)
                    sender.Controls.Item(j).ChartAreas(0).CursorY.SetCursorPosition(-1)
                End If
            Next
            For i = 0 To ComboBox4.Items.Count - 1
                If ComboBox4.Items.Item(i).ToString = sender.findform.text Then ComboBox4.SelectedIndex = i : SaveFileDialog2.FileName = sender.findform.text : Button4_Click(Nothing, Nothing) : Exit For
            Next
        End If

    End Sub


    ''' <summary>
    ''' Moves sender to (0, 0), then renders its DisplayRectangle into a width-by-height bitmap. Any
    ''' part outside that size is clipped, and any uncovered area stays blank. The bitmap is saved
    ''' as JPEG at filename and then disposed.
    ''' </summary>
    Private Sub SaveFormToFile(ByVal filename As String, ByVal sender As Object, ByVal width As Integer, ByVal height As Integer)
        Dim bmpCapture As Bitmap
        bmpCapture = New Bitmap(width, height)
        sender.left = 0
        sender.top = 0
        sender.DrawToBitmap(bmpCapture, sender.displayrectangle)
        bmpCapture.Save(filename, System.Drawing.Imaging.ImageFormat.Jpeg)
        bmpCapture.Dispose()

    End Sub
    ''' <summary>
    ''' Shows the legend text of the series whose data point was clicked. HitTest gives a negative
    ''' PointIndex when the click hits no data point, and the handler returns early in that case.
    ''' Any exception from the late-bound calls is swallowed silently.
    ''' </summary>
    Sub ProdChart_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        Dim pointIndex As Integer = 0
        Dim selectedSeries As String = Nothing
        Dim selectedArea As String = Nothing
        Try
            'hitTestResult object has all the chart element that was clicked by the user
            Dim hitTestResult As DataVisualization.Charting.HitTestResult = sender.HitTest(e.X, e.Y)

            'get the point clicked Id
            pointIndex = hitTestResult.PointIndex
            If pointIndex < 0 Then Return
            'get the series clicked name
            selectedSeries = hitTestResult.Series.LegendText
            selectedArea = hitTestResult.ChartArea.Name
            MsgBox(selectedSeries)
        Catch ex As Exception
            'You can handle exception here
        End Try
    End Sub
    ''' <summary>
    ''' Ends the Alt-drag started in chartKeyDown: it clears chkeydown and nowend and restores the
    ''' arrow cursor. Only the first control named "startlabel" is removed and disposed. Exit For
    ''' stops the loop from continuing over a collection it just changed.
    ''' </summary>
    Private Sub chartKeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        chkeydown = False
        Dim f As Form = sender.findform
        For Each item In f.Controls
            If item.name = "startlabel" Then
                f.Controls.Remove(item)
                item.dispose()
                Exit For
            End If
        Next
        nowend = False
        sender.cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' If Form14.has_done_autotrecs is not True, Form1's Button15 is enabled again. Otherwise Form1
    ''' is hidden.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Form14.has_done_autotrecs = True Then
            Form1.Button15.Enabled = True
        Else
            Form1.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' The heading of Label13 depends on mode: 0 gives "Possible Acceptors", and any other value
    ''' gives "Query List". CancelAsync only asks Form1's worker to stop; the worker ends only if it
    ''' supports cancellation and checks for it. ComboBox3 must already hold at least one item, or
    ''' setting index 0 throws.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mode = 0 Then
            Label13.Text = "Possible Acceptors"
        Else
            Label13.Text = "Query List"
        End If
        Form1.BackgroundWorker2.CancelAsync()
        DataGridView1.RowsDefaultCellStyle.SelectionBackColor = Color.LightGray
        ComboBox3.SelectedIndex = 0
        ' Each Load appends these twelve colors to colorlist in this fixed order.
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
        fixcontrols()


    End Sub
    ''' <summary>
    ''' Lays controls out one after another. Each position reads the Right or Bottom of a control
    ''' placed just before it, so reordering these lines moves everything that follows. For example,
    ''' Label6 sits at (6, 3); if it is 20 pixels tall, Label9 lands at y = 29.
    ''' </summary>
    Private Sub fixcontrols()



        Label6.Location = New Point(6, 3)

        Label9.Location = New Point(0, Label6.Bottom + 6)
        Label4.Location = New Point(Label6.Right + 1, 3)

        Label7.Location = New Point(6, Label9.Bottom + 3)

        Label2.Location = New Point(Label7.Right + 1, Label7.Top)

        Label31.Location = New Point(Label7.Left, Label7.Bottom + 1)

        Label30.Location = New Point(Label31.Right + 1, Label31.Top)
        CheckBox1.Location = New Point(Label31.Left, Label31.Bottom + 1)
        CheckBox4.Location = New Point(CheckBox1.Left, CheckBox1.Bottom + 1)
        Button2.Location = New Point(CheckBox4.Left, CheckBox4.Bottom + 1)
        Button7.Location = New Point(Button2.Left, Button2.Bottom + 1)
        Button7.Width = Button2.Width
        Button14.Location = New Point(Button2.Right + 7, Button2.Top)
        ' Stretches Button14 from the top of Button2 to the bottom of Button7, so it spans both
        ' stacked buttons.
        Button14.Height = Button7.Bottom - Button14.Top



        Label25.Location = New Point(3, 2)

        Label8.Location = New Point(3, Label25.Bottom)


        CheckedListBox1.Location = New Point(6, Label8.Bottom + 1)
        CheckedListBox1.Width = 319
        CheckedListBox1.Height = 147

        ' Button6 becomes a square whose side equals Label8's height. Label8 is then shifted to
        ' start 1 pixel right of the button.
        Button6.Top = Label8.Top - 3
        Button6.Left = Label8.Left
        Button6.Height = Label8.Height
        Button6.Width = Button6.Height
        Label8.Left = Button6.Right + 1


        Label10.Location = New Point(CheckedListBox1.Right + 28, CheckedListBox1.Top)
        TextBox5.Location = New Point(Label10.Right + 1, Label10.Top)
        Label11.Location = New Point(CheckedListBox1.Right + 8, Label10.Bottom + 5)
        TextBox6.Location = New Point(Label11.Right + 1, Label11.Top)

        Label14.Location = New Point(Label11.Left, Label11.Bottom + 5)
        CheckBox3.Location = New Point(Label14.Left, Label14.Bottom + 2)

        Button3.Height = 27
        Button3.Top = CheckBox3.Bottom
        Button3.Left = CheckBox3.Left + 3

        Panel7.Left = Label14.Right + 10

        Panel7.Width = RadioButton2.Right + 8

        ' Label10 is placed a second time so its right edge lines up with Label11's right edge.
        ' TextBox5 then starts at Label11.Right + 1, the same x as TextBox6. For example, if
        ' Label11.Right is 420, both text boxes start at x = 421.
        Label10.Location = New Point(Label11.Right - Label10.Width, CheckedListBox1.Top)
        TextBox5.Location = New Point(Label10.Right + 1, Label10.Top)
        Panel7.Top = TextBox5.Top

        Button3.AutoSize = True

        Button9.Location = New Point(3, 3)
        Label16.Location = New Point(Button9.Right + 2, Button9.Top)


        Label15.Location = New Point(0, Button9.Bottom + 4)

        Label24.Location = New Point(0, Label15.Bottom + 1)

        Label23.Location = New Point(Label24.Right + 1, Label24.Top)

        Label21.Location = New Point(0, Label24.Bottom + 2)

        Label17.Location = New Point(0, Label21.Bottom + 12)


        ComboBox3.Location = New Point(Label17.Right + 8, Label17.Top)

        Label19.Location = New Point(0, ComboBox3.Bottom + 7)
        TextBox3.Location = New Point(Label19.Right + 1, Label19.Top)
        Button10.Location = New Point(4, TextBox3.Bottom + 15)

        Button4.Location = New Point(4, Button10.Bottom + 4)
        ' Button23 shares Button4's spot. Button12 and Button13 also share a spot, so each pair
        ' overlaps.
        Button23.Location = Button4.Location

        Label22.Location = New Point(TextBox3.Right + 12, Label21.Bottom)

        Label26.Location = New Point(Label22.Right + 12, Label21.Bottom + 12)

        ComboBox4.Location = New Point(Label26.Left, Label26.Bottom + 1)
        Button13.Location = New Point(ComboBox4.Left, ComboBox4.Bottom + 12)
        Button12.Location = New Point(ComboBox4.Left, ComboBox4.Bottom + 12)
        Button11.Location = New Point(Button13.Right + 8, Button13.Top)
        CheckBox6.Location = New Point(Button11.Left, Button11.Bottom + 4)

    End Sub


    Private Sub CheckBox3_MouseLeave(sender As Object, e As System.EventArgs) _
        Handles CheckBox3.MouseLeave
        ' Label20 serves as a hover help line: MouseMove handlers write a hint into it and
        ' MouseLeave handlers clear it.
        Label20.Text = Nothing
    End Sub

    Private Sub CheckBox3_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles CheckBox3.MouseMove
        Label20.Text = "If this option is checked, every gap will be ignored. If it is not checked, every gap will be considered as a mismatch"
    End Sub

    ''' <summary>
    ''' These handlers have no Handles clause, so they run only if they are attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub ComboBox2_MouseLeave(sender As Object, e As System.EventArgs)
        Label20.Text = Nothing
    End Sub

    Private Sub ComboBox2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Label20.Text = "Choose a method for sequence similarity calculation"
    End Sub

    Private Sub MouseMove11(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Label20.Text = "Choose a method for sequence similarity calculation"
    End Sub


    ''' <summary>
    ''' Turns on drag-to-select zoom on both axes of the first chart area, with an aqua selection.
    ''' The chart must have at least one chart area.
    ''' </summary>
    Private Sub Chartzoom_and_value(sender As Object, e As System.EventArgs)
        sender.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        sender.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        sender.ChartAreas(0).CursorX.SelectionColor = Color.Aqua
        sender.ChartAreas(0).CursorY.SelectionColor = Color.Aqua
    End Sub
    ''' <summary>
    ''' KeyPreview sends key presses to the form before the chart sees them, and focusing the chart
    ''' keeps key events flowing while the mouse is over it. While Alt is held, "startlabel" is
    ''' widened from its left edge to the mouse. Its text shows both x-axis values rounded by CInt;
    ''' for example, 120.4 and 250.6 show as "120 - 251".
    ''' </summary>
    Private Sub chart_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        sender.ChartAreas(0).CursorX.IsUserEnabled = True
        sender.ChartAreas(0).CursorY.IsUserEnabled = True
        Dim mychart As DataVisualization.Charting.Chart = CType(sender, DataVisualization.Charting.Chart)
        Dim myform As Form = mychart.FindForm
        myform.KeyPreview = True
        mychart.Focus()
        If chkeydown Then
            For Each item In myform.Controls
                Try

                    ' The update happens only while the mouse value is below AxisX.Maximum. And,
                    ' unlike AndAlso, evaluates both sides for every control. Exceptions, such as
                    ' an item without a name property, are swallowed by the Catch.
                    If item.name = "startlabel" And mychart.ChartAreas(0).AxisX.PixelPositionToValue(e.X) < mychart.ChartAreas(0).AxisX.Maximum Then

                        item.forecolor = Color.White
                        item.text = CStr(CInt(mychart.ChartAreas(0).AxisX.PixelPositionToValue(item.left))) + " - " + CStr(CInt(mychart.ChartAreas(0).AxisX.PixelPositionToValue(e.X)))
                        item.width = e.X - item.left

                    End If

                Catch ex As Exception

                End Try
            Next
        End If

        mychart.Focus()
    End Sub

End Class
