' Handles mouse clicks on a chart. A right click turns on the X and Y cursors and reports the
' placed cursor position with its Y value as a similarity percentage. A middle click clears the
' cursors and resets the zoom. A left click either shows the legend text of the data point under
' the mouse, or runs a two-click range selection: the first click adds a thin marker label to the
' host form and sets nowend, and the second click turns the marker's edges into axis values, looks
' up the sequence for the accession taken from the form title, and fills Form5 with a BLAST link
' for that part.
Option Compare Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Text.RegularExpressions
Imports System.Math

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ' *------------------------* Rightmouse_onchart *-------------------------*
    ' | Marks a position within the chart, and shows similarity in % when    |
    ' | displayed.                                                           |
    ' *----------------------------------------------------------------------*
    Private Sub Rightmouse_onchart(ByVal sender As DataVisualization.Charting.Chart, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Enabling the cursors lets later clicks place them, so the message below shows the
        ' position from an earlier placement.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            sender.ChartAreas(0).CursorX.IsUserEnabled = True
            sender.ChartAreas(0).CursorY.IsUserEnabled = True
            sender.ChartAreas(0).CursorX.SelectionColor = Color.Aqua
            sender.ChartAreas(0).CursorY.SelectionColor = Color.Aqua
            ' The message is shown only after the user has placed the cursor, so X is neither 0
            ' nor the -1 that a middle click sets.
            If Not sender.ChartAreas(0).CursorX.Position = 0 And Not sender.ChartAreas(0).CursorX.Position = -1 And Not sender.ChartAreas(0).CursorX.Position = 0 Then MsgBox("Position: " & sender.ChartAreas(0).CursorX.Position & vbCrLf & "Similarity: " & sender.ChartAreas(0).CursorY.Position & "%") 'calculate % at the positions
        End If
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            ' Setting -1 removes both cursors, so the right-click message stays hidden until the
            ' cursor is placed again.
            sender.ChartAreas(0).CursorX.SetCursorPosition(-1)
            sender.ChartAreas(0).CursorY.SetCursorPosition(-1)
            sender.ChartAreas(0).AxisX.ScaleView.ZoomReset()
            sender.ChartAreas(0).AxisY.ScaleView.ZoomReset()
        End If

        ' The empty Catch below hides every failure in the left-click path, such as a missing hash
        ' key or a Substring range error.
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If Me.chkeydown = False Then
                    Dim hitIndex = 0
                    Dim hitSeriesName As String = Nothing
                    Dim HitChartArea As String = Nothing
                    Try
                        Dim hitt As HitTestResult = sender.HitTest(e.X, e.Y)
                        hitIndex = hitt.PointIndex
                        ' HitTest gives a PointIndex below 0 when no data point is hit, and this
                        ' exits the whole handler before the selection code runs.
                        If hitIndex < 0 Then Exit Sub
                        hitSeriesName = hitt.Series.LegendText
                        HitChartArea = hitt.ChartArea.Name
                        MsgBox(hitSeriesName)
                    Catch ex As Exception
                    End Try
                End If
                ' The second-click branch below runs whenever nowend is set, even if chkeydown is
                ' no longer set.
                If chkeydown = True And Not nowend Then
                    'First click is made in a chart area
                    Dim startlabel As New Label
                    startlabel.Width = 1 'width, height & position set according to coordinates accesed by yvalues and x value (xvalue = x coord.)
                    ' Pixel positions grow downward, so the pixel for Y=0 minus the pixel for Y=10
                    ' gives a positive height spanning that value range.
                    startlabel.Height = CInt(sender.ChartAreas(0).AxisY.ValueToPixelPosition(0)) - CInt(sender.ChartAreas(0).AxisY.ValueToPixelPosition(10))
                    startlabel.Name = "startlabel"
                    startlabel.Top = CInt(sender.ChartAreas(0).AxisY.ValueToPixelPosition(10)) + sender.Parent.Parent.Top 'applicable if only 1 chart exists within #form1.
                    startlabel.TextAlign = ContentAlignment.MiddleCenter
                    startlabel.BackColor = Color.MediumPurple
                    startlabel.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                    startlabel.Visible = True
                    ' e.X is relative to the chart, and the second click converts it back with the
                    ' same axis, so the two stay consistent.
                    startlabel.Left = e.X
                    AddHandler startlabel.MouseMove, AddressOf blastselectmouse
                    Dim hostform As Form = sender.FindForm
                    hostform.Controls.Add(startlabel)

                    startlabel.BringToFront()
                    ' The next left click now takes the second-click branch.
                    nowend = True
                    sender.Focus()                      'set focus to sender control, needed to not focus a control that also has keydown eventhandlers.
                Else
                    'Second click is made in a chart area
                    If nowend = True Then
                        Dim hostform As Form = sender.FindForm
                        ' The marker is found by its name among the form's top-level controls, and
                        ' only the first match is used.
                        For Each elmnt In hostform.Controls
                            If elmnt.name = "startlabel" Then
                                'get coordinate start
                                Dim a As Integer = CInt(sender.ChartAreas(0).AxisX.PixelPositionToValue(elmnt.left))
                                'calculate coordinate end
                                Dim b As Integer = CInt(sender.ChartAreas(0).AxisX.PixelPositionToValue(elmnt.width + elmnt.left))
                                'get form's title and parse for accession no.
                                Dim Match As Match = query_for_ncbi.Match(hostform.Text)
                                If Match.Success Then
                                    Dim accession As String = Match.Groups.Item(1).ToString 'The 1st group =  accession no.
                                    Dim Seqforchart As String = Form1.Seqhash(accession)
                                    '-- Get original blast sequence --- (If muscle set, get muscle sequence.)
                                    Dim seqstartatb, seqendatb As Integer
                                    Dim textstr As String
                                    If muscledbool Then
                                        ' In alignment mode the slice is counted in aligned
                                        ' columns and gaps are removed to get sequence positions.
                                        ' For example, with "AC--GT-A", a=2 and b=6, before is
                                        ' "AC" (start 3) and middle "--GT" becomes "GT" (end 4).
                                        Seqforchart = muscleseqhash(accession & "-" & accession)
                                        Dim before As String = Seqforchart.Substring(0, a)
                                        Dim middle = Seqforchart.Substring(a, b - a)
                                        before = before.Replace("-", "")
                                        seqstartatb = before.Length + 1
                                        middle = middle.Replace("-", "")
                                        seqendatb = middle.Length + before.Length
                                    Else
                                        ' Column a is position a + 1, as in the alignment branch.
                                        seqstartatb = a + 1
                                        ' Without gaps, columns map directly, so a=2 and b=6 give
                                        ' sequence positions 3 to 6.
                                        seqendatb = b
                                    End If

                                    'muscle-specific code ends here..
                                    Form5.LinkLabel1.Text = "Click here to perform a BLASTn on NCBI using the following sequence as query:" & vbCrLf & vbCrLf & "Accession Number: " & accession & vbCrLf & vbCrLf & "Alignment Sequence part: " & a & " - " & b & vbCrLf & "Sequence part: " & seqstartatb & " - " & seqendatb

                                    Form5.LinkLabel1.Links.Clear()
                                    ' Seqforchart is the aligned sequence in alignment mode, so
                                    ' gaps are removed here before it is used as the query.
                                    textstr = Seqforchart.Substring(a, b - a).Replace("-", "")
                                    ' Start 6 and length 4 make only the word "here" in "Click
                                    ' here" clickable.
                                    Form5.LinkLabel1.Links.Add(6, 4, "http://blast.ncbi.nlm.nih.gov/Blast.cgi?PROGRAM=blastn&PAGE_TYPE=BlastSearch&LINK_LOC=blasthome&QUERY=" & textstr & "&DATABASE=nr&EXPECT=1e-10&PROGRAM=blastn&PAGE=Nucleotides&CMD=web")
                                    Form5.BringToFront()
                                    Form5.Focus()
                                End If
                                ' This runs even when the title does not match, and then Form5 is
                                ' shown without an updated link.
                                Form5.Text = "BLAST NOW From: " & a & " to: " & b
                                Form5.Visible = True
                                Exit For
                            End If
                        Next
                        ' After Form5 is filled, chartKeyUp is called with no key event data, and
                        ' the handler then returns.
                        chartKeyUp(sender, Nothing)
                        Exit Sub
                    End If
                End If 'determine position where marker/selector is to be placed.
            End If
        Catch
        End Try
    End Sub

End Class
