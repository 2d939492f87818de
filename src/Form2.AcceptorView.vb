' Shows the segments for one acceptor sequence and exports them as an image. Selecting an entry in
' ListBox4 clears Panel1 down to its Label3 guide and rebuilds the listings. When an alignment
' exists it moves each segment label from sequence positions to alignment columns, then sizes the
' guide and the panel and adds the major-donor strip in Panel13. Button2_Click renders Panel1 and
' a legend built in Panel4 into one bitmap, saves it through SaveFileDialog1, and then re-runs the
' selection handler to restore the view. Option Compare Text makes the = and <> string comparisons
' in this class case-insensitive, but not String.Contains.
Option Compare Text

Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Text.RegularExpressions

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses optional steps of the selection handler: with 0 it adds matching rows from Form1's
    ''' grid to CheckedListBox1.
    ''' </summary>
    Public mode As Integer

    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Rebuilds the whole view for the selected acceptor and is also called directly with Nothing
    ''' arguments after an export. It expects an item to be selected, because SelectedItem is
    ''' dereferenced at once.
    ''' </summary>
    Private Sub ListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.SelectedIndexChanged

        ToolTip2.SetToolTip(ListBox4, ListBox4.SelectedItem.ToString)

        ' Scrolling back to the origin first makes the Left and Top values assigned below match
        ' unscrolled panel coordinates.
        Panel1.AutoScrollPosition = New Drawing.Point(0, 0)

        If Form1.themode = 0 Then
            Panel12.Visible = False
            Button14.Visible = True
        End If

        If mode = 1 Then
            For Each line In ListBox4.Items
                If Form1.genbankexp_hash.ContainsKey(line.ToString) = False Then
                End If
            Next
        End If

        Panel1.Visible = False
        Form3.NumericUpDown1.Value = 0
        ' curtop is recomputed below as the lowest bottom edge among the remaining controls.
        curtop = 0
        TabControl1.TabPages(2).Enabled = True
        Button11.Enabled = True
        annotated = False
        Button13.Enabled = True
        Panel3.Visible = False
        Me.DataGridView1.Visible = False
        Panel1.Visible = True

        Me.ListBox1.Items.Clear()
        Me.ListBox2.Items.Clear()
        Me.CheckBox4.Checked = False

        Me.CheckBox111.Checked = False
        colorcount = 0

        ' Removing controls during For Each skips the one after each removal, so the sweep
        ' repeats. It stops only when exactly one control is left, so Panel1 may hold only Label3
        ' and controls whose names contain "Label" or "-->".
        Do
            For Each box As Control In Panel1.Controls
                If box.Name <> "Label3" Then
                    If box.Name.Contains("Label") Or box.Name.Contains("-->") Then
                        Panel1.Controls.Remove(box)
                        box.Dispose()
                    End If
                Else
                    box.Height = (Panel1.Height - 1)
                End If
            Next
        Loop Until Panel1.Controls.Count = 1

        TextBox1.Text = ListBox4.SelectedItem.ToString

        Me.CheckedListBox1.Items.Clear()

        Dim o As Label = Nothing

        For Each box As Control In Panel1.Controls
            If box.Name <> "Label0" And box.Name <> "Label3" Then
                ' Listing entries drop the "Possible donor: " prefix, so they match the donor
                ' names used elsewhere.
                Me.CheckedListBox1.Items.Add(box.Text.Replace("Possible donor: ", ""))
            End If

            If box.Bottom > curtop Then
                curtop = box.Bottom
            End If
        Next

        For index = 0 To CheckedListBox1.Items.Count - 1
            Me.CheckedListBox1.SetItemChecked(index, True)
        Next

        Me.same_remover_for_simplot()
        ComboBox4.SelectedIndex = 0

        ' The acceptorshash entry sets muscledbool, which decides whether the column mapping below
        ' runs and which status is shown.
        If acceptorshash.Item(ListBox4.SelectedItem.ToString) <> Nothing Then

            muscledbool = True
            Label30.ForeColor = Color.Green
            Label30.Text = "ALIGNED"
        Else
            muscledbool = False
            Label30.ForeColor = Color.Red
            Label30.Text = "NOT ALIGNED"
        End If

        If muscledbool = True Then

            ' Map each segment from ungapped query positions to alignment columns. The query's own
            ' aligned sequence is walked and non-gap characters are counted. For "AC--GT" with
            ' range_from=2 and range_to=4, hollis1 becomes 4 (the G, since the count stays at 2
            ' through the gaps and the last match wins) and hollis2 becomes 5, so the label spans
            ' one column times scaler.
            For index As Integer = 0 To Panel1.Controls.Count - 1

                ' Each child of Panel1 is cast to Label, so Panel1 must contain only labels.
                Dim bar As Label = Panel1.Controls(index)
                Dim range_from As Integer = 0
                Dim range_to As Integer = 0
                Dim donor As String = Nothing
                ' from_to gives the ungapped start and end in groups 1 and 2, which VB converts to
                ' integers. A label without that pattern, such as the guide, keeps its place.
                Dim mymatch As Match = from_to.Match(bar.Text)

                If mymatch.Success = True Then
                    range_from = mymatch.Groups(1).ToString
                    range_to = mymatch.Groups(2).ToString
                Else
                    Continue For
                End If

                Dim donomatch As Match = donoregex.Match(bar.Text)
                If donomatch.Success = True Then
                    donor = donomatch.Groups(1).ToString
                End If

                Dim roso0 As String = muscleseqhash(ListBox4.SelectedItem.ToString & "-" & donor)
                ' The column walk uses the entry keyed "acceptor-acceptor", which is the query's
                ' own aligned sequence.
                roso0 = muscleseqhash(ListBox4.SelectedItem.ToString & "-" & ListBox4.SelectedItem.ToString)

                Dim residue_count As Integer = 0
                Dim nowim As String
                ' These locals are declared inside the loop without an initializer, so VB keeps
                ' their value from the previous bar. If range_to - 1 is never reached, hollis2
                ' keeps the earlier bar's column.
                Dim hollis1 As Integer
                Dim hollis2 As Integer

                For manol = 0 To Len(muscleseqhash(ListBox4.SelectedItem.ToString & "-" & ListBox4.SelectedItem.ToString)) - 1

                    nowim = roso0.Substring(manol, 1)
                    If residue_count = range_from Then hollis1 = manol

                    If residue_count = range_to - 1 Then
                        hollis2 = manol
                        Exit For
                    End If

                    If nowim <> "-" Then
                        residue_count += 1
                    End If
                Next
                ' scaler is the number of pixels per alignment column. For example, hollis1 = 10,
                ' hollis2 = 25 and scaler = 2 give Left 20 and Width 30.
                bar.Left = hollis1 * scaler
                bar.Width = (hollis2 - hollis1) * scaler

            Next

        End If

        ' The panel is widened by the scrollbar width when the guide is taller than the panel, so
        ' the vertical scrollbar does not cover the 1000-pixel drawing.
        Panel1.Width = 1000
        For index As Integer = 0 To Panel1.Controls.Count - 1

            If Panel1.Controls(index).Name = "Label3" Then
                Panel1.Controls(index).Height = curtop - 1
                If Panel1.Controls(index).Height <= Panel1.Height Then
                    Panel1.Width = 1000
                Else
                    Panel1.Width = Panel1.Width + SystemInformation.VerticalScrollBarWidth
                End If
            End If
        Next


        If Form1.themode = 1 Then
            mode1()
        End If

        If mode = 1 Then

        End If

        Me.Panel1.Visible = True

        ' The lowest bottom edge is measured again after mode1 may have added controls. With a
        ' lowest bottom of 120, Label3 becomes 117 high.
        Dim max_bottom As Integer = 0

        For maxfinder As Integer = 0 To Panel1.Controls.Count - 1
            If Panel1.Controls(maxfinder).Bottom > max_bottom Then
                max_bottom = Panel1.Controls(maxfinder).Bottom
            End If
        Next

        For maxfinder As Integer = 0 To Panel1.Controls.Count - 1
            If Panel1.Controls(maxfinder).Name = "Label3" Then
                Panel1.Controls(maxfinder).Height = max_bottom - 3
            End If
        Next

        If mode = 0 Then
            add_best_same()
        End If


        ' Items are checked again so that entries added by add_best_same start checked as well.
        If CheckedListBox1.Items.Count > 0 Then
            For index = 0 To CheckedListBox1.Items.Count - 1
                CheckedListBox1.SetItemChecked(index, True)
            Next
        End If

        ' In genotyping mode Panel12 moves to Label7's height and replaces Button14.
        If Form1.themode = 1 Then
            Panel12.Top = Label7.Top
            Panel12.Visible = True
            Button14.Visible = False
            genotyping()
        End If

        If Form1.genbankexp_hash_uniq_query_evol_groups1.ContainsKey(ListBox4.SelectedItem.ToString) Then

            Label18.Left = ListBox4.Left
            Label18.Width = ListBox4.Width
            Label18.Top = ListBox4.Bottom + 2
            Label18.Text = "WARNING:" & vbNewLine & "Possible Misidentification"
            Label18.Visible = True
            Label18.BackColor = Color.Red
        Else
            Label18.Visible = False
        End If

        ' Panel13 stays hidden unless add_major_donor completes, because any exception it throws
        ' is caught here.
        Panel13.Visible = False

        If Form1.themode = 0 Then
            Try
                add_major_donor()
            Catch
                Panel13.Visible = False
            End Try
        Else

        End If
    End Sub
    ''' <summary>
    ''' Fills Panel13, a 10-pixel strip directly above Panel1, with one magenta label per
    ''' major-donor range and merges overlapping ranges. It adds a full-width white label that
    ''' carries the same text for the hover handlers.
    ''' </summary>
    Private Sub add_major_donor()
        Dim makepanel13magic As New Panel
        ' From here makepanel13magic refers to Panel13 itself, so the position and size settings
        ' apply to Panel13.
        makepanel13magic = Panel13
        makepanel13magic.Left = Panel1.Left
        For index As Integer = 0 To Panel1.Controls.Count - 1
            Dim myox As Label = Panel1.Controls(index)
            If myox.Name = "Label0" Then
                makepanel13magic.Top = Panel1.Top + myox.Bottom

                Exit For
            End If
        Next
        makepanel13magic.Height = 10
        ' This replaces the Top found in the loop above. For Panel1.Top = 50 the strip sits at 40.
        makepanel13magic.Top = Panel1.Top - makepanel13magic.Height
        makepanel13magic.Width = Panel1.Width
        Panel13.Controls.Clear()

        Dim majoo As String = Nothing
        ' The ranges are tab-separated "from-to" pairs. An empty piece, for example after a
        ' trailing tab, equals Nothing in VB string comparison, so it is skipped below.
        Dim ranges As String() = Split(Form1.acceptor_mdonor_ft_hash(ListBox4.SelectedItem.ToString), vbTab)
        Dim l4 As New Label
        For Each kk As String In ranges
            Dim from_to_parts As String() = Split(kk, "-")
            Dim kox As New Label
            kox.Text = "Major donor: " & Form1.acceptor_mdonor_hash(ListBox4.SelectedItem.ToString) & " - " & genbankexp_hash(Form1.acceptor_mdonor_hash(ListBox4.SelectedItem.ToString))
            kox.BackColor = Color.Magenta
            ' The text is drawn in the back color, so it is invisible and only the hover handlers
            ' show it.
            kox.ForeColor = Color.Magenta
            kox.Height = makepanel13magic.Height
            kox.Top = 0
            AddHandler kox.MouseMove, AddressOf Dynamicmouse
            AddHandler kox.MouseLeave, AddressOf Dynamicmouse1
            If kk <> Nothing Then

                ' For the range "120-300" and scaler 2, the label gets Left 240 and Width 360.
                kox.Left = from_to_parts(0) * scaler
                kox.Width = (from_to_parts(1) - from_to_parts(0)) * scaler

                Panel13.Controls.Add(kox)

                ' A new segment that overlaps an earlier one with a different Left is merged: the
                ' earlier label is stretched to the new right edge, if that lies further right, and
                ' the new one is dropped.
                For Each Ld As Label In Panel13.Controls
                    If kox.Bounds.IntersectsWith(Ld.Bounds) = True And Ld.Left <> kox.Left Then
                        Ld.Width = Math.Max(kox.Right, Ld.Right) - Ld.Left
                        Panel13.Controls.Remove(kox)
                        kox.Dispose()
                    End If
                Next

            End If
            ' Every segment label has the same text, so majoo holds it after the loop.
            majoo = kox.Text

        Next

        ' Controls added later sit behind earlier ones, so this white label fills the gaps behind
        ' the segments. That lets the hover text work across the whole strip.
        l4 = New Label
        l4.BackColor = Color.White
        l4.ForeColor = Color.White
        l4.Width = Panel13.Width
        l4.Height = Panel13.Height
        l4.Text = majoo
        Panel13.Controls.Add(l4)

        l4.Left = 0
        l4.Top = 0
        AddHandler l4.MouseMove, AddressOf Dynamicmouse
        AddHandler l4.MouseLeave, AddressOf Dynamicmouse1

        Panel13.Visible = True

    End Sub

    ''' <summary>
    ''' Adds "column 15 - column 14" from each Form1 grid row whose column 1 contains the selected
    ''' acceptor, and skips text that is already listed. The last grid row is never read, and
    ''' Contains is case-sensitive even under Option Compare Text.
    ''' </summary>
    Private Sub add_best_same()

        If Form1.DataGridView1.Rows.Count > 1 Then
            Form1.DataGridView1.ClearSelection()
            For index = 0 To Form1.DataGridView1.Rows.Count - 2
                If Form1.DataGridView1.Item(1, index).Value <> Nothing And Form1.DataGridView1.Item(1, index).Value <> "" Then
                    If Form1.DataGridView1.Item(1, index).Value.ToString.Contains(ListBox4.Text) Then
                        Dim raul As String = Form1.DataGridView1.Item(15, index).Value & " - " & Form1.DataGridView1.Item(14, index).Value
                        If Me.CheckedListBox1.Items.Contains(raul) = False Then
                            Me.CheckedListBox1.Items.Add(raul)
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Selects the ListBox4 entry equal to TextBox2, ignoring case because of Option Compare Text.
    ''' With duplicates the last one wins, and a changed index triggers the rebuild.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        For index = 0 To ListBox4.Items.Count - 1
            If ListBox4.Items(index).ToString = TextBox2.Text Then
                ListBox4.SelectedIndex = index
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the PNG export. It makes a legend in Panel4, snapshots Panel1 at full content height
    ''' and Panel4 at their content sizes, and combines the two in Panel5 as PictureBox3's image. It
    ''' then restores the panel sizes and redraws the view.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The same repeated sweep as in the selection handler. It ends only when Panel4 is empty,
        ' so Panel4 must hold only legend labels.
        Do
            For Each box As Control In Panel4.Controls
                If box.Name.Contains("piclabel") Then
                    Panel4.Controls.Remove(box)
                    box.Dispose()
                End If
            Next
        Loop Until Panel4.Controls.Count = 0
        ' Local row offset. Each legend row is 25 pixels below the last, and the offset also
        ' makes the names unique.
        Dim legend_top As Integer = 0

        ' Each segment gets a 20×20 swatch in its color and its text beside it. Three segments
        ' give swatch tops of 20, 45 and 70.
        For Each box As Control In Panel1.Controls
            If box.Name <> "Label3" Then
                Dim bigl As New Label
                Dim bigl2 As New Label
                bigl.Name = "piclabel" & legend_top
                bigl2.Name = "piclabeltext" & legend_top

                bigl.BackColor = box.BackColor
                bigl2.BackColor = Color.Transparent

                bigl.AutoSize = False
                bigl2.AutoSize = True
                bigl2.Text = box.Text
                bigl.Width = 20
                bigl.Height = 20
                bigl.Top = legend_top + 20
                bigl2.Top = legend_top + 23
                bigl.Left = 10
                bigl2.Left = 50
                bigl.BorderStyle = BorderStyle.FixedSingle
                Panel4.Controls.Add(bigl)
                Panel4.Controls.Add(bigl2)
                legend_top += 25
            End If
        Next

        Dim xout As Integer = 0
        Dim yout As Integer = 0

        For Each m As Control In Panel4.Controls
            If m.Right > xout Then
                xout = m.Right
            End If
            If m.Bottom > yout Then
                yout = m.Bottom
            End If
        Next

        Panel4.Visible = False
        ' This reduces to setting the width to the rightmost child edge, so the legend bitmap has
        ' no blank margin.
        Panel4.Width = Panel4.Width + (xout - Panel4.Width)
        Panel4.Height = Panel4.Height + (yout - Panel4.Height)
        ' The guide is hidden so that it does not appear in the image.
        Label3.Visible = False

        Dim max_bottom As Integer = 0
        For Each bo As Control In Panel1.Controls
            If bo.Bottom > max_bottom Then
                max_bottom = bo.Bottom
            End If
        Next

        ' Panel1 is grown to its content height plus 5 so the snapshot includes labels below the
        ' visible area.
        Panel1.Height = max_bottom + 5
        max_bottom = 0

        Dim ss As System.Drawing.Bitmap = New Bitmap(Panel1.Width, Panel1.Height)
        drawtobitmap_with_children(Panel1, ss)

        If PictureBox2.BackgroundImage IsNot Nothing Then PictureBox2.BackgroundImage.Dispose()
        PictureBox2.BackgroundImage = ss
        PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox2.Left = 0
        PictureBox2.Top = 0
        PictureBox2.Width = Panel1.Width
        PictureBox2.Height = Panel1.Height
        Label3.Visible = True

        ' Restores the on-screen size after the capture.
        Panel1.Height = 354
        Panel1.Width = 1000

        Panel4.Visible = True
        Dim xmax2 As Integer = 0
        Dim ymax2 As Integer = 0
        For Each p As Control In Panel4.Controls
            If p.Right > xmax2 Then
                xmax2 = p.Right
            End If
            If p.Bottom > ymax2 Then
                ymax2 = p.Bottom
            End If
        Next
        Panel4.Visible = False
        Panel4.Width = Panel4.Width + (xmax2 - Panel4.Width)
        Panel4.Height = Panel4.Height + (ymax2 - Panel4.Height)
        Label3.Visible = False

        Dim ssq As System.Drawing.Bitmap = New Bitmap(Panel4.Width, Panel4.Height)
        drawtobitmap_with_children(Panel4, ssq)
        If PictureBox1.BackgroundImage IsNot Nothing Then PictureBox1.BackgroundImage.Dispose()
        PictureBox1.BackgroundImage = ssq
        PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox1.Width = Panel4.Width
        PictureBox1.Height = Panel4.Height
        Panel4.Height = 113
        Panel4.Width = 272
        Panel4.Visible = True
        PictureBox1.Left = PictureBox2.Right
        PictureBox1.Top = PictureBox2.Top

        ' The two images sit side by side, so the composite width is their sum and its height is
        ' the taller of the two.
        Panel5.Width = PictureBox1.Width + PictureBox2.Width
        If PictureBox2.Height >= PictureBox1.Height Then
            Panel5.Height = PictureBox2.Height
        Else
            Panel5.Height = PictureBox1.Height
        End If
        Panel5.BackColor = Color.White
        Dim lwin As Bitmap = New Bitmap(Panel5.Width, Panel5.Height)
        drawtobitmap_with_children(Panel5, lwin)
        If PictureBox3.Image IsNot Nothing Then PictureBox3.Image.Dispose()
        PictureBox3.Image = lwin
        PictureBox3.Size = Panel5.Size

        SaveFileDialog1.FileName = "Results"
        SaveFileDialog1.DefaultExt = "png"
        SaveFileDialog1.Filter = "Png files (*.png)|*.png|All files (*.*)|*.*"
        ' The file is written in SaveFileDialog1_FileOk, which runs only if the user confirms.
        SaveFileDialog1.ShowDialog()
        Label3.Visible = True

        ' Re-running the selection handler rebuilds Panel1 and the guide after the resizing done
        ' for the capture.
        ListBox4_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

        ' SaveFileDialog1.FileName is a full path, so Path.Combine returns it unchanged. The image
        ' is written as PNG under the chosen name.
        Dim path As String = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, SaveFileDialog1.FileName)
        ' PictureBox3.Image is the composite that Button2_Click set just before opening the
        ' dialog.
        PictureBox3.Image.Save(path, System.Drawing.Imaging.ImageFormat.Png)


    End Sub

    ''' <summary>
    ''' A right-click opens the color picker. The chosen color is applied to the clicked label and
    ''' to every Panel3 label on the same row, and recorded in colorhash under "acceptor-label
    ''' text".
    ''' </summary>
    Private Sub Rightmouse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.BackColor = ColorDialog1.Color
                sender.foreColor = ColorDialog1.Color
                colorhash(ListBox4.Text & "-" & sender.Text) = sender.backcolor
                For index = 0 To Panel3.Controls.Count - 1
                    If Panel3.Controls(index).Top = sender.top Then
                        colorhash(ListBox4.Text & "-" & Panel3.Controls(index).Text) = sender.backcolor
                        Panel3.Controls(index).BackColor = sender.backcolor
                        Panel3.Controls(index).ForeColor = sender.backcolor
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' The same as Rightmouse, but for Panel1 rows, and the colors are not stored in colorhash.
    ''' </summary>
    Private Sub Rightmouseone(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.BackColor = ColorDialog1.Color
                sender.foreColor = ColorDialog1.Color
                For index = 0 To Panel1.Controls.Count - 1
                    If Panel1.Controls(index).Top = sender.top Then
                        Panel1.Controls(index).BackColor = sender.backcolor
                        Panel1.Controls(index).ForeColor = sender.backcolor
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the background changes here; the text stays black so it remains readable on the new
    ''' color.
    ''' </summary>
    Private Sub motifrightmouse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.BackColor = ColorDialog1.Color
                sender.foreColor = Color.Black
            End If
        End If
    End Sub
    Private Sub CheckBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CheckBox1.MouseLeave

        ' Clears the hint text when the pointer leaves CheckBox1.
        Label20.Text = Nothing

    End Sub

End Class
