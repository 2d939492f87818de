' Recolors or hides chart series from clicks on their legend labels, and starts a new plot by
' gathering related sequences. A right click takes a color from ColorDialog1 and applies it to the
' chart series and the legend label. It also applies it to matching entries in Panel1 and Panel3
' and stores it in colorhash, then reselects the result's accession and combo item and reruns
' Button12 and Button11. A left click toggles the series between transparent and its color. Both
' end by refreshing through ListBox4_SelectedIndexChanged. Button3 collects sequences in the
' current one's genbankexp_hash group into sameseqslist and then asks about them through Form3 or
' goes straight to Form3's Button1 handler.
Option Compare Text

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Text.RegularExpressions

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Count of other sequences that Button3_Click found in the current sequence's group and that
    ''' are not yet in CheckedListBox1; reset to zero on each click.
    ''' </summary>
    Public sameseqs As Integer

    ''' <summary>
    ''' Form owning the legend label last clicked; it is set before the button is checked, so any
    ''' mouse button updates it.
    ''' </summary>
    Private resultsform As Form

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' The label's Name must convert to an Integer, which is used as the chart series index. The
    ''' label's ForeColor keeps the series color, while its BackColor shows whether the series is
    ''' visible.
    ''' </summary>
    Private Sub Rightmouse_legend(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        resultsform = sender.findform()

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' we right clicked - need a color dialog to show
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                Dim legendnumber As Integer = sender.name

                For kk = 0 To resultsform.Controls.Count - 1
                    ' Only the first SplitContainer is used, with the chart as control 0 of Panel1
                    ' and the text labels in Panel2; the Exit For below stops after it.
                    If resultsform.Controls(kk).GetType().ToString() = "System.Windows.Forms.SplitContainer" Then
                        Dim thesplit As SplitContainer = resultsform.Controls(kk)

                        Dim thechart As Chart = thesplit.Panel1.Controls(0)
                        Dim series_index As Integer = sender.name

                        thechart.Series(series_index).Color = ColorDialog1.Color
                        sender.backcolor = ColorDialog1.Color
                        sender.forecolor = ColorDialog1.Color

                        ' The Panel2 label at the same Top as the clicked legend, skipping "----"
                        ' separators, gives the text used to find matching entries; if several
                        ' qualify, the last one wins.
                        Dim thenop As String = Nothing
                        For pi = 0 To thesplit.Panel2.Controls.Count - 1
                            If thesplit.Panel2.Controls(pi).Text <> "----" And thesplit.Panel2.Controls(pi).Top = sender.top Then
                                thenop = thesplit.Panel2.Controls(pi).Text
                            End If
                        Next

                        For pi = 0 To Panel1.Controls.Count - 1
                            If Panel1.Controls(pi).Text.Contains(thenop) Then
                                Panel1.Controls(pi).BackColor = sender.backcolor
                                Panel1.Controls(pi).ForeColor = sender.foreColor
                                ' colorhash is keyed by the selected ListBox4 text, a hyphen and
                                ' the entry text, so the chosen color is remembered per accession.
                                colorhash(ListBox4.Text + "-" + Panel1.Controls(pi).Text) = sender.backcolor
                            End If
                        Next

                        For Each rescontrol In resultsform.Controls
                            If rescontrol.name = "respanel" Then
                                ' Any exception in this refresh sequence is swallowed, so the
                                ' series and legend keep their new color even if the other panels
                                ' are not updated.
                                Try
                                    Dim accessionnum As String = Nothing
                                    ' Group 1 of query_for_ncbi on the results form's title is
                                    ' taken as the accession; without a match accessionnum stays
                                    ' Nothing and no ListBox4 item gets selected.
                                    Dim mtch As Match = query_for_ncbi.Match(resultsform.Text)
                                    If mtch.Success Then
                                        accessionnum = mtch.Groups(1).ToString
                                    End If

                                    For hii = 0 To ListBox4.Items.Count - 1
                                        If ListBox4.Items(hii).ToString = accessionnum Then
                                            ListBox4.SelectedIndex = hii
                                            Exit For
                                        End If
                                    Next
                                    ' Recoloring is repeated after ListBox4's selection is set, so
                                    ' these colorhash keys use the newly selected accession.
                                    For pi = 0 To Panel1.Controls.Count - 1

                                        If Panel1.Controls(pi).Text.Contains(thenop) Then
                                            Panel1.Controls(pi).BackColor = sender.backcolor
                                            Panel1.Controls(pi).ForeColor = sender.foreColor
                                            colorhash(ListBox4.Text + "-" + Panel1.Controls(pi).Text) = sender.backcolor
                                        End If
                                    Next

                                    thetabcontrol1()

                                    For hii = 0 To ComboBox4.Items.Count - 1
                                        If ComboBox4.Items(hii).ToString = resultsform.Text Then
                                            ComboBox4.SelectedIndex = hii
                                            Exit For
                                        End If
                                    Next
                                    Button12_Click(Nothing, Nothing)

                                    For pi = 0 To Panel3.Controls.Count - 1
                                        If Panel3.Controls(pi).Text.Contains(thenop) Then
                                            Panel3.Controls(pi).BackColor = sender.backcolor
                                            Panel3.Controls(pi).ForeColor = sender.foreColor

                                        End If
                                    Next
                                    Button11_Click(Nothing, Nothing)
                                Catch ex As Exception
                                    ' there was an error with the results form finding 
                                End Try
                            End If
                        Next
                        Exit For
                    End If
                Next
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            Dim legendnumber As Integer = sender.name
            For kk = 0 To resultsform.Controls.Count - 1
                If resultsform.Controls(kk).GetType().ToString() = "System.Windows.Forms.SplitContainer" Then
                    Dim thesplit As SplitContainer = resultsform.Controls(kk)
                    Dim thechart As Chart = thesplit.Panel1.Controls(0)
                    Dim series_index As Integer = sender.name

                    ' Example: a red series with a red legend ForeColor turns Transparent on one
                    ' left click, and the next click restores red from ForeColor, which this
                    ' branch never changes.
                    If thechart.Series(series_index).Color = Color.Transparent Then
                        thechart.Series(series_index).Color = sender.forecolor
                        sender.backcolor = sender.forecolor
                    Else
                        thechart.Series(series_index).Color = Color.Transparent
                        sender.backcolor = Color.Transparent
                    End If
                    Exit For
                End If
            Next
        End If

        ' Panel6 is enabled while the ListBox4 refresh runs, then disabled again only when the
        ' third tab (index 2) is selected.
        Panel6.Enabled = True
        ListBox4_SelectedIndexChanged(Nothing, Nothing)
        If TabControl1.SelectedIndex = 2 Then
            Panel6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Starts a new plot by resetting colorcount and counting plots. It then looks for sequences in
    ''' the same genbankexp_hash group that are not yet listed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        colorcount = 0
        plotcount += 1
        sameseqslist.Clear()

        Dim seqid As String = Nothing
        For i = 0 To Panel1.Controls.Count - 1
            If Panel1.Controls(i).Name = "Label0" Then
                Dim mtch As Match = plot_id1.Match(Panel1.Controls(i).Text)
                If mtch.Success Then
                    seqid = mtch.Groups(1).ToString
                End If
                ' Only the first control named Label0 is read; if its text does not match
                ' plot_id1, seqid stays Nothing.
                Exit For
            End If
        Next

        sameseqs = 0
        For Each key In Form1.dbhash.Keys
            ' Option Compare Text makes these comparisons case-insensitive.
            If key <> seqid Then
                If genbankexp_hash(key) = genbankexp_hash(seqid) Then 'this finds other seqs with the GI from the same genbank entry

                    For Each ky In CheckedListBox1.Items
                        ' The item's id (its text before " - ") must equal the key.
                        If plot_id.Match(ky.ToString).Groups(1).ToString = key Then

                            ' The jump lands on the outer loop's Next, so a key already in
                            ' CheckedListBox1 is neither counted nor added.
                            GoTo whatif ' here to skip the rest if it already exists in the select list
                        End If

                    Next
                    sameseqs += 1
                    sameseqslist.Add(key)

                End If
            End If
whatif:
        Next
        ' Example: with two other keys in the group and one already listed, sameseqs is 1 and
        ' Form3 shows "There are 1 more sequences..."; with none, Form3's Button1 handler runs
        ' without showing the form.
        If sameseqs > 0 Then
            Form3.Label1.Text = "There are " & sameseqs & " more sequences in the " & genbankexp_hash(seqid) & " group."
            Form3.Visible = True
            Form3.Button1.Focus()
        Else
            Form3.Button1_Click(Nothing, Nothing)

        End If

    End Sub

End Class
