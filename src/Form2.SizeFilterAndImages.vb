' Saves chart windows as PNG images, runs an external aligner on a background thread, tidies the
' labels of Panel1 when CheckBox1 is ticked, and checks DataGridView1 rows before use. Saving
' happens in two steps. Button4_Click renders the window into bmp5 and opens SaveFileDialog2,
' whose FileOk handler writes bmp5, so bmp5 must be set before the dialog is shown.
' check_the_datagrid reports only through passed_the_check, and the worker signals that it has
' finished by clearing bgw2. Option Compare Text makes every string =, <> and Text comparison here
' ignore case, but not the LINQ Distinct calls.
Option Compare Text

Imports System.IO
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used by the worker as a full-window text area for the aligner's console output, made visible
    ''' only around the run.
    ''' </summary>
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Button4_Click disposes the previous image before storing a new one, so only the latest
    ''' capture is kept alive.
    ''' </summary>
    Dim bmp5 As Image  'is used in SaveFileDialog2_FileOk
    'BackgroundWorker2_DoWork runs the align (muscle) form2 action and clears bgw2


    Private Sub svbtn_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Late-bound handler for a save button on a chart window; sender's parent must hold the
        ' charts. Each chart's X and Y cursor is set to -1 before capture. Then the ComboBox4
        ' entry matching the window title is selected and Button4_Click does the work; with no
        ' matching entry nothing is saved.
        For item As Object = 0 To sender.parent.controls.count - 1
            'test if item is chart (if not error occurs)
            If sender.parent.controls.item(item).gettype.tostring = "System.Windows.Forms.DataVisualization.Charting.Chart" Then
                sender.parent.Controls.Item(item).ChartAreas(0).CursorX.SetCursorPosition(-1)
                sender.parent.Controls.Item(item).ChartAreas(0).CursorY.SetCursorPosition(-1)
            End If
        Next
        For i As Integer = 0 To ComboBox4.Items.Count - 1
            If ComboBox4.Items(i).ToString = sender.findform.text Then
                ComboBox4.SelectedIndex = i
                ' Button4_Click sets FileName again from the sanitised title, so this value is
                ' replaced before the dialog opens.
                SaveFileDialog2.FileName = sender.findform.text
                ' Button4_Click ignores its arguments and relies only on ComboBox4.Text, so
                ' Nothing is passed.
                Button4_Click(Nothing, Nothing)
                Exit For
            End If
        Next
    End Sub 'triggered when save button is clicked
    Private Sub helpbtn_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("• Left click on the plot area to mark a spot." & vbNewLine & "• Left click on a line of the plot to show series information." & vbNewLine & "• Left click on the plot area and then Right click to show X and Y axis values." & vbNewLine & "• Hold Left click on the plot area and drag the mouse to specify an area to zoom in." & vbNewLine & "• When zoomed in, middle click to zoom out once." & vbNewLine & "• Left click on legend series to hide it from the plot." & vbNewLine & "• Right click on legend series to change the series color." & vbNewLine & "• When an annotation image is added, mouse-scroll on the image to change its size." & vbNewLine & vbNewLine & "BLAST on NCBI servers of a user-specified query fragment:" & vbNewLine & vbNewLine & "• Hold down the Alt button, left click on the plot area to select a starting point and move mouse to the right. Left click again to mark an ending point." & vbNewLine & "• As soon as the ending point is specified, the selected part from the query sequence will be ready to be blasted on NCBI. A panel containing information about the fragment will appear, providing a link. Click on this link to open the NCBI Blast website on your default web browser where the selected fragment should already be set as the query sequence.")
    End Sub

    ''' <summary>
    ''' Captures every open form whose title equals ComboBox4.Text. Each such form must have
    ''' top-level controls named svbtn and helpbtn. They are hidden during drawing so they do not
    ''' appear in the image, and shown again after the dialog closes, whether the user saved or
    ''' cancelled.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button4.Click
        ' A copy of the list: under Mono the save dialog below is a form too, and opening it changes
        ' the list.
        For Each f As Form In New ArrayList(My.Application.OpenForms)
            If f.Text = ComboBox4.Text Then
                Dim svbtn As Control = Nothing
                For Each ctrl In f.Controls
                    If ctrl.name = "svbtn" Then svbtn = ctrl : Exit For
                Next
                Dim helpbtn As Control = Nothing
                For Each ctrl In f.Controls
                    If ctrl.name = "helpbtn" Then helpbtn = ctrl : Exit For
                Next
                svbtn.Visible = False
                helpbtn.Visible = False


                ' The bitmap covers the whole window including its border, and
                ' drawtobitmap_with_children receives the same bitmap after the form itself is
                ' drawn.
                Dim bitmap As New Bitmap(f.Width, f.Height)
                f.DrawToBitmap(bitmap, New Rectangle(0, 0, f.Width, f.Height))
                drawtobitmap_with_children(f, bitmap)
                If bmp5 IsNot Nothing Then bmp5.Dispose()
                bmp5 = bitmap
                ' Builds a regex character class from the invalid file-name characters and
                ' replaces each with "_". On Windows "Plot: A/B" becomes "Plot_ A_B". Where ':' is
                ' allowed, as under Mono, '/' still becomes "_" and the next line turns ": " into
                ' "_", giving "Plot_A_B".
                Dim f2 As New FileInfo(Regex.Replace(f.Text, String.Format("[{0}]", New String(Path.GetInvalidFileNameChars())), "_"))
                SaveFileDialog2.FileName = f2.ToString.Replace(": ", "_")
                SaveFileDialog2.DefaultExt = "png"
                SaveFileDialog2.Filter = "Png files (*.png)|*.png|All files (*.*)|*.*"
                ' ShowDialog blocks; the FileOk handler writes bmp5 while the dialog is still
                ' open, before the buttons reappear.
                SaveFileDialog2.ShowDialog()
                svbtn.Visible = True
                helpbtn.Visible = True
                Beep()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Needs muscle.exe and the input file for_muscle to be reachable from the working directory.
    ''' The alignment goes to muscle_aln, and only the console text is shown. If Start throws, for
    ''' example because the program is missing, the steps after it are skipped: bgw2 stays set and
    ''' the text box stays visible.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
        Handles BackgroundWorker2.DoWork
        ' The text box belongs to the window's thread, so it is changed there through Invoke.
        Me.Invoke(Sub()
                      RichTextBox1.Dock = DockStyle.Fill
                      RichTextBox1.Clear()
                      RichTextBox1.Visible = True
                  End Sub)
        Dim muscleproc As New Process
        Dim musclestartinfo As New ProcessStartInfo
        musclestartinfo.FileName = "muscle.exe"
        musclestartinfo.Arguments = "-in for_muscle -out muscle_aln"
        musclestartinfo.UseShellExecute = False
        musclestartinfo.CreateNoWindow = True
        musclestartinfo.RedirectStandardOutput = True
        musclestartinfo.RedirectStandardError = True
        muscleproc.StartInfo = musclestartinfo
        muscleproc.Start()
        Dim output As StreamReader = muscleproc.StandardOutput
        Dim erroutput As StreamReader = muscleproc.StandardError
        ' ReadToEnd blocks until the program closes its output, so the text is complete before
        ' bgw2 is cleared. The error stream is read at the same time, so that neither pipe fills
        ' up and stops the aligner.
        Dim errtext = erroutput.ReadToEndAsync()
        Dim outtext As String = output.ReadToEnd()
        ' errtext.Result waits for the error read to finish, so stderr is appended after stdout.
        ' Invoke blocks the worker until the UI thread has run the update.
        Me.Invoke(Sub() RichTextBox1.Text += outtext & errtext.Result)
        output.Close()
        erroutput.Close()
        muscleproc.Close()
        ' Cleared only after both streams are fully read and closed, so anything waiting on bgw2
        ' sees a finished aligner.
        bgw2 = False
        Me.Invoke(Sub() RichTextBox1.Visible = False)
    End Sub

    ''' <summary>
    ''' Unticking restores the layout by re-running ListBox4_SelectedIndexChanged. Ticking removes
    ''' labels that overlap horizontally, packs the remaining rows, and rebuilds CheckedListBox1
    ''' from what is left.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CheckBox1.CheckedChanged
        ' In an auto-scrolled panel, child Top values are offset by the scroll position, so
        ' scrolling to the origin first keeps all positions below in one coordinate frame.
        Panel1.AutoScrollPosition = New System.Drawing.Point(0, 0)
        If CheckBox1.Checked = False Then
            ListBox4_SelectedIndexChanged(Nothing, Nothing)
            Exit Sub
        Else
            ' Hidden while labels are moved in 5-pixel steps, so the temporary positions are not
            ' painted.
            Panel1.Visible = False
            'find maximum bottom point of each control of panel 1
            Dim maxfbottom As Integer = 0
            For Each c In Panel1.Controls
                ' Sets the lower bound for the sliding test below; Label3 is excluded so it does
                ' not extend that range.
                If c.bottom > maxfbottom And c.name <> "Label3" Then maxfbottom = c.bottom
            Next

            Dim overlap As Boolean
            Dim formerpos As Integer
            Dim cahb As Control
            Dim cahb2 As Control
            Do
                overlap = False
                formerpos = 0
                cahb = Nothing
                cahb2 = Nothing
                For i As Integer = 0 To Panel1.Controls.Count - 1
                    If Panel1.Controls(i).Name = "Label0" Or Panel1.Controls(i).Name = "Label3" Then
                        Continue For
                    End If
                    cahb2 = Panel1.Controls(i)
                    formerpos = cahb2.Top
                    cahb2.Top = 20
                    ' Slides the label from 20 down to maxfbottom, so any control whose horizontal
                    ' span meets it collides at some step. The narrower control of the pair is
                    ' chosen for removal. Example: an 80-wide label meeting a 120-wide one marks
                    ' the 80-wide label. A control tested against itself, or against one of equal
                    ' width, matches neither branch.
                    Do Until cahb2.Top >= maxfbottom
                        For Each Control2 In Panel1.Controls
                            If Control2.Name <> "Label3" And cahb2.Name <> "Label3" And Control2.Bounds.IntersectsWith(cahb2.Bounds) Then
                                If Control2.Width > cahb2.Width Then
                                    cahb = cahb2
                                    overlap = True
                                    Exit Do
                                Else
                                    If Control2.Width < cahb2.Width Then
                                        cahb = Control2
                                        overlap = True
                                        Exit Do
                                    End If
                                End If
                            End If
                        Next
                        cahb2.Top += 5
                    Loop
                    ' Restored before deciding, so a label that is kept returns to where it was.
                    cahb2.Top = formerpos
                    If overlap = True Then
                        Exit For
                    End If
                Next
                If overlap = True Then
                    cahb2.Top = formerpos 'return IL12B cursor to original position
                    ' Removing a control shifts the Controls indices, so the outer Do restarts the
                    ' whole scan. It repeats until a full pass finds no narrower overlapping
                    ' control.
                    Panel1.Controls.Remove(cahb) 'remove IFN-g
                    cahb.Dispose()
                    overlap = False
                Else
                    Exit Do
                End If
            Loop
            'straighten
            Dim heightlist As New List(Of Integer) 'light list for straightening
            ' Tops of 20 or less are left out, so labels in the top row are not renumbered.
            For i As Integer = 0 To Panel1.Controls.Count - 1
                If Panel1.Controls(i).Top > 20 Then
                    heightlist.Add(Panel1.Controls(i).Top)
                End If
            Next
            Dim distincttops As List(Of Integer) = heightlist.Distinct().ToList() 'sort doesnt work for pure lists
            distincttops.Sort()
            Dim lowesttop As Integer = 30
            For i As Integer = 0 To distincttops.Count - 1
                For i2 As Integer = 0 To Panel1.Controls.Count - 1
                    If (Panel1.Controls(i2).Name <> "Label0" And Panel1.Controls(i2).Name <> "Label3") And Panel1.Controls(i2).Top = distincttops(i) Then
                        ' Each distinct top gets a row 30 pixels below the previous one, and
                        ' labels sharing a top stay aligned. Example: tops 55, 120, 120, 200
                        ' become 40, 70, 70, 100.
                        lowesttop = 40 + (30 * i)
                        Panel1.Controls(i2).Top = lowesttop
                    End If
                Next
            Next
            Panel1.Visible = True
            'refill CheckedListBox1
            CheckedListBox1.Items.Clear()
            ' Each remaining label, minus its "Possible donor: " prefix, is added checked, in the
            ' panel's control order.
            For Each Lbl2 As Control In Panel1.Controls
                If Lbl2.Name <> "Label0" And Lbl2.Name <> "Label3" Then
                    Dim str As String = Lbl2.Text.Replace("Possible donor: ", "")
                    CheckedListBox1.Items.Add(str)
                    CheckedListBox1.SetItemChecked(CheckedListBox1.Items.Count - 1, True)
                End If
            Next
            'add same nucleotides to basic list (for C12_or_IFNg)
            If mode = 0 Then add_best_same()
            same_remover_for_simplot()
            add_to_panel_3()
        End If

    End Sub
    ''' <summary>
    ''' Copies screen pixels at the form's position rather than asking the form to draw itself, so
    ''' anything covering the window is captured too. The block copied is screen-sized but clipped
    ''' to the bitmap, which is 8 pixels shorter than the form. The caller owns the returned bitmap.
    ''' </summary>
    Private Function GetFormImage(ByVal senderf As Form) As Bitmap 'an image of the panel is needed to draw over it.
        senderf.Focus()
        Dim size_of_screen As New Size(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
        Dim RegionBmp As New Bitmap(senderf.Bounds.Width, senderf.Bounds.Height - 8)
        Dim newGraphic As Graphics = Graphics.FromImage(RegionBmp)
        newGraphic.CopyFromScreen(New Point(senderf.Location.X, senderf.Location.Y), New Point(0, 0), size_of_screen)
        newGraphic.Dispose()
        Return RegionBmp
    End Function
    ''' <summary>
    ''' Columns 0 and 5 must be keys of Form1.Seqhash or Form1.dbhash, and columns 2 and 3 must
    ''' parse as Int32. Then each row's end position must fit its acceptor sequence. The first
    ''' failure shows one message, sets passed_the_check to False and ends the check. Empty or null
    ''' cells equal Nothing and are skipped; Distinct checks each value once.
    ''' </summary>
    Private Sub check_the_datagrid()
        passed_the_check = True
        'check donor name
        Dim QueryRow = From row As DataGridViewRow In DataGridView1.Rows _
        Select CStr(row.Cells(0).Value)
        For Each r In QueryRow.Distinct()
            If r <> Nothing Then
                If Form1.Seqhash.ContainsKey(r) = False And Form1.dbhash.ContainsKey(r) = False Then
                    passed_the_check = False
                    MsgBox("The ID " & r & " is not valid", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        Next
        'check acceptor name
        QueryRow = From row As DataGridViewRow In DataGridView1.Rows _
        Select CStr(row.Cells(5).Value)
        For Each r In QueryRow.Distinct()
            If r <> Nothing Then
                If Form1.Seqhash.ContainsKey(r) = False And Form1.dbhash.ContainsKey(r) = False Then
                    passed_the_check = False
                    MsgBox("The ID " & r & " is not valid", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        Next
        'check motif start point
        QueryRow = From row As DataGridViewRow In DataGridView1.Rows _
        Select CStr(row.Cells(2).Value)
        For Each r In QueryRow.Distinct()
            If r <> Nothing Then
                Dim i As Integer
                ' Only parsing is required; TryParse accepts a sign and surrounding spaces, so
                ' "-5" passes, and no range is checked.
                If Int32.TryParse(r, i) Then
                Else
                    passed_the_check = False
                    MsgBox("Invalid value for motif start point: " & r, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        Next
        'check motif end point
        QueryRow = From row As DataGridViewRow In DataGridView1.Rows _
        Select CStr(row.Cells(3).Value)
        For Each r In QueryRow.Distinct()
            If r <> Nothing Then
                Dim i As Integer
                If Int32.TryParse(r, i) Then
                Else
                    passed_the_check = False
                    MsgBox("Invalid value for motif end point: " & r, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        Next
        'check lengths
        For Each Row As System.Windows.Forms.DataGridViewRow In DataGridView1.Rows
            ' The last grid row is treated as the blank new-entry row; reaching it ends the whole
            ' check.
            If Row.Index = DataGridView1.Rows.Count - 1 Then Exit Sub
            Dim endpos As Integer = Row.Cells(3).Value
            Dim seqname As String = Row.Cells(5).Value.ToString
            Dim acceptorseq As String
            ' Without muscle data, Seqhash is tried before dbhash. Otherwise the key is
            ' ListBox4.Text joined to the name with "-", for example "X-seq1".
            If muscledbool = False And seqname <> Nothing Then
                If Form1.Seqhash.ContainsKey(seqname) Then
                    acceptorseq = Form1.Seqhash.Item(seqname)
                Else
                    acceptorseq = Form1.dbhash.Item(seqname)
                End If
            Else
                acceptorseq = muscleseqhash.Item(ListBox4.Text & "-" & seqname)
            End If
            ' Gaps are removed before comparing, so "AC-GT" counts as length 4 and an end position
            ' of 5 fails.
            If Len(acceptorseq.Replace("-", "")) < endpos Then
                passed_the_check = False
                MsgBox("End position " & endpos & " out of range for sequence: " & seqname)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub SaveFileDialog2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog2.FileOk
        ' Path.Combine returns the second path unchanged when it is rooted, as a path chosen in
        ' the dialog is, so the temp folder applies only to a relative name.
        Dim filePath As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, SaveFileDialog2.FileName)
        bmp5.Save(filePath, System.Drawing.Imaging.ImageFormat.Png)
    End Sub

End Class
