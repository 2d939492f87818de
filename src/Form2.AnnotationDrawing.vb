' Draws motif annotations over an aligned-sequence view and handles the mouse tracking and view
' switching around it. Button12_Click validates the grid, collects the distinct track names from
' column 1, maps each row's ungapped start and end onto alignment columns, and adds a coloured
' label above the Panel3 label whose text contains the row's motif. Those Panel3 labels are copies
' of Panel1's labels made by add_to_panel_3, so the tab handler and Button13 rebuild Panel3 before
' each new drawing. The mouse handlers move the one-pixel line newlabel3 and divide the pointer's
' x by scaler to show a sequence position. Because of Option Compare Text, every = and <> string
' comparison here ignores case.
Option Compare Text
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' The validation helpers report through everythingok and passed_the_check, so a False from
    ''' either one ends the click before any panel or button changes.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Button12.Click
        Try
            remove_dgv_empty_rows()
            If everythingok = False Then
                Exit Sub
            End If
            check_the_datagrid()

            If passed_the_check = False Then
                Exit Sub
            End If

            Button11.Enabled = True
            If annotated = False Then
                Dim lowest As Integer = 0
                Dim highest As Integer = 0
                ' everythingok is cleared before the second cleanup, so drawing goes on only if
                ' remove_dgv_empty_rows sets it to True again.
                everythingok = False
                remove_dgv_empty_rows()
                Panel3.BringToFront()
                If everythingok = True Then
                    Panel1.Visible = False
                    Panel3.Visible = True
                    Panel3.Size = Panel1.Size
                    Panel3.BringToFront()
                    Dim tracklist As New List(Of String)
                    ' Builds the distinct track names in the order they first appear. The
                    ' comparison ignores case, so "chr1" and "CHR1" become one track.
                    For k As Integer = 0 To DataGridView1.RowCount - 1
                        Dim track As String = DataGridView1.Item(1, k).Value
                        Dim found As Boolean = False
                        For ko As Integer = 0 To tracklist.Count - 1
                            If tracklist(ko) = track Then
                                '---if the track is in the list change the 'found' boolean to true
                                found = True
                                Exit For
                            End If
                        Next
                        If found = False Then
                            tracklist.Add(track)
                        Else
                            '---if the track is in the list set 'found' to false and go to the next row
                            found = False
                        End If
                    Next

                    ' Each track rescans every row but adds labels only for rows whose column 1
                    ' matches it. colorise_motifs runs once per track, so all labels of a track
                    ' get the same Label24 colour.
                    For ll As Integer = 0 To tracklist.Count - 1
                        Dim track As String = tracklist(ll)
                        colorise_motifs(Label24)
                        Dim pos As Integer = 0
                        For t As Integer = 0 To DataGridView1.RowCount - 1

                            Dim motif As String = DataGridView1.Item(0, t).Value
                            Dim sequ As String = DataGridView1.Item(1, t).Value
                            Dim flank_5 As String = DataGridView1.Item(2, t).Value
                            Dim flank_3 As String = DataGridView1.Item(3, t).Value
                            Dim color As String = DataGridView1.Item(4, t).Value
                            Dim ntsequ As String = DataGridView1.Item(5, t).Value
                            Dim frag As String
                            ' An empty ntsequ compares equal to Nothing in VB, so it goes to the
                            ' muscleseqhash branch. Otherwise Form1.Seqhash takes priority over
                            ' Form1.dbhash.
                            If muscledbool = False And ntsequ <> Nothing Then
                                If Form1.Seqhash.ContainsKey(ntsequ) = True Then
                                    frag = Form1.Seqhash(ntsequ)
                                Else
                                    frag = Form1.dbhash(ntsequ)
                                End If
                            Else
                                frag = muscleseqhash(ListBox4.Text & "-" & ntsequ)
                            End If
                            ' These re-read the start and end columns as integers, while flank_5
                            ' and flank_3 keep the string copies that the walk below overwrites.
                            Dim MotifStart As Integer = DataGridView1.Item(2, t).Value
                            Dim motifend As Integer = DataGridView1.Item(3, t).Value
                            Dim genomicpos As Integer = 0
                            Dim tracker As Integer = 0
                            Dim boolybool As Boolean = False
                            ' Walks the gapped row and counts only non-gap characters, turning
                            ' ungapped positions into alignment columns. Columns 2 and 3 hold the
                            ' start and the end position (MotifStart and motifend). For frag "A-CGTA", start 2
                            ' and end 4 give flank_5 = 2 and flank_3 = 4. flank_5 is taken on the
                            ' start residue's own column only, not on the gaps after it, where the
                            ' count still equals the start. If the end is 0 or less the raw grid
                            ' values stay in flank_5 and flank_3; if it exceeds the ungapped
                            ' length, Substring throws and the Catch shows the message.
                            Do While tracker < motifend
                                If frag.Substring(genomicpos, 1) = "-" Then

                                Else
                                    tracker += 1
                                End If
                                If tracker = MotifStart And frag.Substring(genomicpos, 1) <> "-" Then
                                    flank_5 = genomicpos
                                End If
                                If tracker = motifend Then
                                    flank_3 = genomicpos
                                End If
                                genomicpos += 1
                            Loop

                            ' Left and width come from alignment columns times scaler. With
                            ' flank_5 = 2, flank_3 = 4 and scaler = 3, the label spans x 6 to 12.
                            If sequ = track Then
                                Dim newlabel As New Label
                                newlabel.Name = sequ & "-" & t
                                newlabel.Height = 20
                                newlabel.BorderStyle = BorderStyle.FixedSingle
                                newlabel.Text = color
                                newlabel.Left = CDbl(flank_5) * scaler
                                newlabel.Width = (CDbl(flank_3) * scaler) - (newlabel.Left)
                                newlabel.BackColor = Label24.BackColor
                                '---move the label to the foreground
                                newlabel.BringToFront()
                                AddHandler newlabel.MouseMove, AddressOf Dynamicmouse4
                                AddHandler newlabel.MouseLeave, AddressOf Dynamicmouse5
                                AddHandler newlabel.Click, AddressOf motifrightmouse
                                ' Only the first Panel3 control whose text contains motif followed
                                ' by " -" gets the label. String.Contains is case-sensitive. If
                                ' nothing matches, the label is never added.
                                For Each p In Panel3.Controls
                                    If p.text.ToString.Contains(motif & " -") Then
                                        pos = p.top
                                        Panel3.Controls.Add(newlabel)
                                        Dim collision As Boolean = False
                                        ' The label is first doubled to 40 and placed in the 40
                                        ' pixels above the track label at pos. Any overlap with
                                        ' another control, other than itself and newlabel3, counts
                                        ' as a collision.
                                        newlabel.Height = 2 * (newlabel.Height)
                                        newlabel.Top = pos - newlabel.Height
                                        For Each s In Panel3.Controls
                                            If s.Bounds.IntersectsWith(newlabel.Bounds) And s.name <> newlabel.Name And s.name <> "newlabel3" Then
                                                collision = True
                                            End If
                                        Next
                                        '---moving of labels mechanism
                                        If collision = True Then
                                            For Each g In Panel3.Controls
                                                If g.top >= pos Then
                                                    g.top += (newlabel.Height / 2)
                                                End If
                                            Next
                                            newlabel.Top += newlabel.Height
                                            newlabel.Height = newlabel.Height / 2D
                                        Else
                                            newlabel.Top += (newlabel.Height / 2D)
                                            newlabel.Height = newlabel.Height / 2D
                                        End If
                                        '---the -ve track mechanism
                                        If newlabel.Top < 0 Then
                                            For Each rr In Panel3.Controls
                                                If rr.name <> "newlabel3" Then
                                                    If rr.top >= 0 Then
                                                        rr.top += newlabel.Height
                                                    End If
                                                End If
                                            Next
                                            newlabel.Top += newlabel.Height
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    Next
                    ' Parks the guide line at the top before its height is set from the content
                    ' below.
                    newlabel3.Anchor = AnchorStyles.Top
                    newlabel3.Height = Label3.Height
                    newlabel3.Top = 0
                End If
                '---adjust scroll bars
                For Each jj In Panel3.Controls
                    If jj.name <> "newlabel3" Then
                        If jj.bottom > highest Then
                            highest = jj.bottom
                        End If
                    End If
                Next
                If highest < Panel3.Height Then
                    newlabel3.Height = Panel3.Height
                Else
                    newlabel3.Height = highest
                End If
                newlabel3.SendToBack()
                Panel3.AutoScroll = True
                Panel3.Visible = True
                Button13.Enabled = True
                Button13.Visible = True
                Button12.Enabled = False
                newlabel3.Width = 1
                newlabel3.BackColor = Color.Black
                newlabel3.Visible = True
                newlabel3.Name = "newlabel3"
                Panel3.Controls.Add(newlabel3)
                ' Content taller than the panel gets room for the vertical scroll bar. Otherwise
                ' the width is set back to a fixed 1000.
                If newlabel3.Height > Panel3.Height Then
                    Panel3.Width += SystemInformation.VerticalScrollBarWidth
                Else
                    Panel3.Width = 1000
                End If

                Panel3.Visible = True

            Else
                annotated = True
            End If
            ' Label24 held the motif colour during drawing and is given Label23's colour back
            ' here.
            Label24.BackColor = Label23.BackColor
            Button23.Enabled = True
            Button12.Visible = False
            Label17.Visible = False
            ComboBox3.Visible = False
            Label19.Visible = False
            TextBox3.Visible = False
            Button10.Visible = False
            Button23.Visible = True
            muscle_annotation()
            Panel13.Visible = True
            Panel13.BringToFront()
        Catch
            MsgBox("Something went wrong. Please ensure that you have loaded a valid annotation.", MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub muscle_annotation()
    End Sub
    ''' <summary>
    ''' Panel3 is cleared and refilled with bordered label copies of Panel1's controls, leaving out
    ''' Label3. Copies are given the same geometry, colours, text and hover and click handlers. Only
    ''' Label0 keeps its name; the other copies are left unnamed.
    ''' </summary>
    Private Sub add_to_panel_3()
        Panel3.Size = Panel1.Size
        Panel3.Controls.Clear()
        Panel3.BorderStyle = BorderStyle.None
        For Each n In Panel1.Controls
            If n.name <> "Label3" Then
                Dim newlabel As New Label
                newlabel.Width = n.width
                newlabel.Left = n.left
                newlabel.Top = n.top
                newlabel.Height = n.height
                newlabel.BackColor = n.backcolor
                newlabel.ForeColor = n.forecolor
                newlabel.Text = n.text
                newlabel.BorderStyle = BorderStyle.FixedSingle
                newlabel.TextAlign = n.textalign
                AddHandler newlabel.MouseMove, AddressOf Dynamicmouse2
                AddHandler newlabel.MouseLeave, AddressOf Dynamicmouse3
                AddHandler newlabel.Click, AddressOf Rightmouse
                If n.name = "Label0" Then
                    newlabel.Name = "Label0"
                End If
                Panel3.Controls.Add(newlabel)
            End If
        Next
        Dim newlabel3 As New Label
        newlabel3.Width = 1
        newlabel3.Height = Label3.Height
        newlabel3.Top = Label3.Top
        newlabel3.Visible = True
        newlabel3.BackColor = Color.Black
        newlabel3.Name = "newlabel3"
        newlabel3.SendToBack()
        ' Panel3's width was just reset to Panel1's, so after this line it is Panel1's width plus
        ' one scroll-bar width.
        Panel3.Width += SystemInformation.VerticalScrollBarWidth
    End Sub
    ''' <summary>
    ''' Adds a one-pixel black vertical line to Panel1 with Label3's top and height, behind the
    ''' other controls, and widens Panel1 by a scroll-bar width.
    ''' </summary>
    Private Sub add_label3()
        Dim newlabel3 As New Label
        newlabel3.Width = 1
        newlabel3.Height = Label3.Height
        newlabel3.Top = Label3.Top
        newlabel3.Visible = True
        newlabel3.BackColor = Color.Black
        newlabel3.Name = "newlabel3"
        Panel1.Controls.Add(newlabel3)
        newlabel3.SendToBack()
        Panel1.Width += SystemInformation.VerticalScrollBarWidth
    End Sub
    ''' <summary>
    ''' The pointer's x is relative to the hovered label, so adding its Left gives the panel x. With
    ''' Left 60, e.X 6 and scaler 3, the position shown is 22 and the line moves to x 66.
    ''' </summary>
    Private Sub Dynamicmouse4(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim lbl As Label = CType(sender, Label)
        Label24.Text = CInt(((e.X + (lbl.Left)) / scaler))
        newlabel3.Left = (e.X + (lbl.Left))
        ' The name is the track and row index set at creation, and the text is the grid's column 4
        ' value.
        Label23.Text = "Name: " & lbl.Name & " - Annotation: " & lbl.Text
    End Sub
    Private Sub Dynamicmouse5(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbl As Label = CType(sender, Label)
        Label23.Text = "-"
    End Sub
    ''' <summary>
    ''' Works the same way as Dynamicmouse4 for the Panel3 copies of Panel1 labels, but shows only
    ''' the label text.
    ''' </summary>
    Private Sub Dynamicmouse2(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim lbl As Label = CType(sender, Label)
        Label24.Text = CInt(((e.X + (lbl.Left)) / scaler))
        newlabel3.Left = (e.X + (lbl.Left))
        Label23.Text = lbl.Text
    End Sub
    Private Sub Dynamicmouse3(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbl As Label = CType(sender, Label)
        Label23.Text = "-"
    End Sub
    ''' <summary>
    ''' Tabs 0 and 1 show Panel1. Tab 2 switches to the editing view: it shows the grid and input
    ''' controls, stops Timer1, disables Button11 and Panel6, and rebuilds Panel3 so the next
    ''' drawing starts from clean copies. Panel6 is re-enabled on every tab except 2.
    ''' </summary>
    Private Sub thetabcontrol1() Handles TabControl1.Click
        If TabControl1.SelectedIndex = 0 Then
            Panel3.Visible = False
            DataGridView1.Visible = False
            Panel1.Visible = True
        End If
        If TabControl1.SelectedIndex = 1 Then
            Panel3.Visible = False
            DataGridView1.Visible = False
            Panel1.Visible = True
        End If
        If TabControl1.SelectedIndex = 2 Then
            Button23.Top = Label17.Top
            Button12.Visible = True
            Label17.Visible = True
            ComboBox3.Visible = True
            Label19.Visible = True
            TextBox3.Visible = True
            Button10.Visible = True
            Button23.Visible = False
            Button13.Visible = False
            Panel3.Visible = False
            Button11.Enabled = False
            Timer1.Enabled = False
            ComboBox4.BackColor = Color.White

            Panel6.Enabled = False

            Panel1.Visible = False
            DataGridView1.Visible = True
            Button13.Visible = False
            Button12.Enabled = True
            add_to_panel_3()
            ComboBox4.SelectedIndex = 0
        Else
            Panel6.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Here e.X is already relative to Panel3, so it maps straight to a position and to the guide
    ''' line's x.
    ''' </summary>
    Private Sub Panel3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove
        Label24.Text = CInt((e.X) / scaler)
        newlabel3.Left = e.X
    End Sub
    ''' <summary>
    ''' Returns to editing. Rebuilding Panel3 here removes the labels and shifted positions left by
    ''' the last drawing, which Button12_Click would otherwise stack on top of.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        Panel13.Visible = False
        Button12.Enabled = True
        Button12.Visible = True
        Label17.Visible = True
        ComboBox3.Visible = True
        Label19.Visible = True
        TextBox3.Visible = True
        Button10.Visible = True
        Button23.Visible = False
        add_to_panel_3()
        Panel1.Visible = False
        Panel3.Visible = False
        Button13.Enabled = False
        Button13.Visible = False
        DataGridView1.Visible = True
        Button23.Enabled = False
    End Sub
    ''' <summary>
    ''' CheckBox111 is kept equal to CheckBox5, and the grid is shown but placed behind the other
    ''' controls.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            CheckBox111.Checked = True
        Else
            CheckBox111.Checked = False
        End If
        DataGridView1.Visible = True
        DataGridView1.SendToBack()
        Label5.SendToBack()
    End Sub

    ''' <summary>
    ''' Works the same way for CheckBox2, keeping CheckBox4 equal to it.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If
        DataGridView1.Visible = True
        DataGridView1.SendToBack()
        Label5.SendToBack()
    End Sub
End Class
