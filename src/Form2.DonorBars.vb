' Turns the rows of Form1's result grid into merged coverage spans for each acceptor and donor,
' then draws them as coloured bars on Panel1. show_results groups window starts under "accession
' donor" keys, merges overlapping windows into ListBox3 lines of the form "acceptor donor start
' end length", and fills ListBox4 with the distinct acceptors. Setting TextBox1 to an acceptor
' accession makes TextBox1_TextChanged draw a query bar and one bar per span, scaled to 1000
' pixels through the shared scaler. The mouse handlers read scaler and muscledbool to turn pointer
' positions back into sequence positions, removing gaps from aligned sequences in muscleseqhash
' when the acceptor is aligned. Option Compare Text makes the = and <> string comparisons here
' case-insensitive.
Option Compare Text

Imports System.Text.RegularExpressions


Partial Public Class Form2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Accession and start from the most recent grid row whose window text matched datagrid_regex;
    ''' a row that fails to match reuses the previous row's values, because these are fields rather
    ''' than per-row locals.
    ''' </summary>
    Dim accession As String
    Dim fromm As String
    ''' <summary>
    ''' True while the drawn acceptor has an aligned sequence, in which case panel x positions map
    ''' to alignment columns rather than raw sequence positions.
    ''' </summary>
    Dim muscledbool As Boolean

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox111 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label

    ''' <summary>
    ''' Fills ListBox3 with merged spans and ListBox4 with acceptors from Form1's result grid, then
    ''' enables the filter controls. Column 1 yields accession and start through datagrid_regex, and
    ''' column 3 yields the donor.
    ''' </summary>
    Public Sub show_results()
        ListBox4.Visible = False
        ListBox4.Items.Clear()

        genbankexp_hash = Form1.genbankexp_hash

        ' Any exception, such as an empty cell whose Value is Nothing, ends the whole scan
        ' silently, so rows after the failing one are not grouped.
        Try
            For Each row As DataGridViewRow In Form1.DataGridView1.Rows
                Dim window_text As String = row.Cells(1).Value.ToString
                Dim donor As String = row.Cells(3).Value.ToString
                Dim z As String = row.Cells(2).Value.ToString

                Dim match As Match = datagrid_regex.Match(window_text)
                If (match.Success) Then
                    accession = match.Groups(1).ToString()
                    fromm = match.Groups(2).ToString
                End If

                ' Each "accession donor" key collects its starts as a space-separated string with
                ' a trailing space, such as "858 541 ". The empty element this leaves after
                ' splitting is skipped below.
                hash.Item(accession & " " & donor) = hash(accession & " " & donor) & fromm & " "
            Next

        Catch ex As Exception


        End Try

        For i = 0 To hash.Count - 1
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()

            Dim starts_text As String = hash(hash.Keys(i).ToString).ToString 'starts_text = "858 541 " ---> list of numbers (for complete genome)
            Dim starts As String() = starts_text.Split(New Char() {" "c})   'starts --> array of above numbers (like a split function for strings)

            Dim key_parts As String() = hash.Keys(i).ToString.Split(New Char() {" "c}) 'key_parts = "NC_123 99887"
            Dim acceptor As String = key_parts(0)
            For j As Integer = 0 To starts.Count - 1
                Dim stt As String = starts(j).Trim
                ' In VB string comparison an empty string equals Nothing, so blank elements from
                ' trailing or doubled spaces are dropped here.
                If stt <> Nothing Then
                    ListBox1.Items.Add(stt)
                    ' Each window runs from its start to start plus Form1.window; with a window of
                    ' 100, start 858 ends at 958.
                    Dim tt As String = (CDbl(stt) + Form1.window)
                    ListBox2.Items.Add(tt)
                End If
            Next


            If ListBox1.Items.Count = 1 Then

                ' A single window is written as "accession donor start end length", the five
                ' fields that TextBox1_TextChanged splits apart.
                ListBox3.Items.Add(hash.Keys(i).ToString & " " & ListBox1.Items(0) & " " & ListBox2.Items(0) & " " & CInt(ListBox2.Items(0)) - CInt(ListBox1.Items(0)))
                If Not ListBox4.Items.Contains(acceptor) Then
                    ListBox4.Items.Add(acceptor)
                End If

            End If
            ' Several windows are merged in list order: a window joins the current span when its
            ' start is not past the end of the window just before it. With window 100 and starts
            ' 100, 150 and 400, the ends are 200, 250 and 500. 150 ≤ 200 extends the span to 250;
            ' 400 > 250 writes "100 250 150" and opens 400–500.
            If ListBox1.Items.Count > 1 Then

                Dim j As Integer = 0
                Dim span_start As String = ListBox1.Items(0)
                Dim span_end As String = ListBox2.Items(0)

                For m As Integer = 1 To ListBox1.Items.Count - 1
                    Dim current As Integer = ListBox1.Items(m).ToString
                    ' j trails m by one, so prev is the end of the immediately preceding window,
                    ' not the furthest end seen so far.
                    Dim prev As Integer = ListBox2.Items(j).ToString


                    If current <= prev Then
                        span_end = ListBox2.Items(m)

                    Else
                        ListBox3.Items.Add(hash.Keys(i).ToString & " " & span_start & " " & span_end & " " & span_end - span_start)
                        If Not ListBox4.Items.Contains(acceptor) Then
                            ListBox4.Items.Add(acceptor)
                        End If
                        span_start = current
                        span_end = ListBox2.Items(m)


                    End If

                    j += 1

                Next
                ' The last open span is never written inside the loop, so it is flushed here.
                ListBox3.Items.Add(hash.Keys(i).ToString & " " & span_start & " " & span_end & " " & span_end - span_start)
                If Not ListBox4.Items.Contains(acceptor) Then
                    ListBox4.Items.Add(acceptor)
                End If

            End If
            ListBox1.DataSource = Nothing
            ListBox2.DataSource = Nothing

        Next
        ' The sort is textual, which keeps all lines for the same acceptor and donor next to each
        ' other. The drawing code relies on that adjacency to put a donor's spans on one row.
        ListBox3.Sorted = True
        ListBox4.Visible = True
        Button2.Enabled = True
        Button3.Enabled = True
        CheckBox111.Enabled = True
        CheckBox4.Enabled = True
        CheckBox5.Enabled = True
        CheckBox2.Enabled = True
        Try
            ' This throws when no acceptor was found; the exception is swallowed, so the empty
            ' list simply stays unselected.
            ListBox4.SelectedIndex = 0

        Catch ex As Exception

        End Try

        ' In mode 0 the acceptor count is reported in a message box and a label; other modes show
        ' Panel12 instead.
        If Form1.themode = 0 Then
            Panel12.Visible = False
            Button14.Visible = True
            MsgBox("Total possible acceptors found: " & ListBox4.Items.Count)
            Label13.Text = "Possible Acceptors (" & ListBox4.Items.Count & ")"
        Else
            Panel12.Visible = True
            Button14.Visible = False

        End If
    End Sub


    ''' <summary>
    ''' Every item is parsed as an integer, so a non-numeric item throws. The sorted list replaces
    ''' the items through DataSource binding, which show_results removes again for ListBox1 and
    ''' ListBox2.
    ''' </summary>
    Private Shared Sub SortIntegerListBox(ByVal listBox As ListBox)
        ' Build a List of integers.
        Dim numbersList As New List(Of Integer)()

        ' Convert each string item into an integer.
        For Each item As Object In listBox.Items
            numbersList.Add([Integer].Parse(item.ToString()))
        Next

        ' Sort the List of integers.
        numbersList.Sort()

        ' Add new items.
        listBox.DataSource = numbersList
    End Sub

    ''' <summary>
    ''' Hands out colorlist entries in order, advancing colorcount, and falls back to random colours
    ''' once the list is used up. Setting ForeColor equal to BackColor hides the label text, so only
    ''' the bar shows.
    ''' </summary>
    Private Function colorise(lebel As Label)
        If colorlist.Count - 1 >= colorcount Then


            lebel.BackColor = colorlist(colorcount)
            lebel.ForeColor = lebel.BackColor
            colorcount += 1
            Return ""
        Else


            Randomize()
            ' Int(254 * Rnd()) yields a value from 0 to 253.
            Dim r As Integer = Int((254 - 0) * Rnd() + 0)
            Randomize()
            Dim g As Integer = Int((254 - 0) * Rnd() + 0)
            Randomize()
            Dim b As Integer = Int((254 - 0) * Rnd() + 0)

            Randomize()
            Dim a As Integer = Int((254 - 0) * Rnd() + 0)

            ' Alpha is fixed at 254, and the three colour channels come from g, b and a.
            lebel.BackColor = Color.FromArgb(254, g, b, a)
            lebel.ForeColor = lebel.BackColor
            colorcount += 1
            Return ""
        End If


    End Function
    ''' <summary>
    ''' Uses the same random fill as colorise, but leaves colorcount alone and keeps the text black
    ''' so it stays readable.
    ''' </summary>
    Public Function colorise_motifs(lebel As Label)

        Randomize()
        Dim r As Integer = Int((254 - 0) * Rnd() + 0)
        Randomize()
        Dim g As Integer = Int((254 - 0) * Rnd() + 0)
        Randomize()
        Dim b As Integer = Int((254 - 0) * Rnd() + 0)

        Randomize()
        Dim a As Integer = Int((254 - 0) * Rnd() + 0)

        lebel.BackColor = Color.FromArgb(254, g, b, a)
        lebel.ForeColor = Color.Black
        Return ""
    End Function

    Public Function colorise1(lebel As Label) As Color


        Dim ex As New Color
        Dim id = m_Rnd.[Next](0, 15)
        ' m_Rnd.Next(0, 15) picks QBColor number 0 to 14, and adding &HFF000000 sets the alpha
        ' byte to full so the label is opaque.
        lebel.BackColor = System.Drawing.Color.FromArgb(QBColor(id) + &HFF000000)
        ' The returned value is a default Color, not the colour applied to the label.
        Return ex
    End Function

    Public Function RandomRGBColor() As Color

        ' The upper bound of Random.Next is exclusive, so each channel falls between 0 and 254.
        Return Color.FromArgb(255, m_Rnd.[Next](0, 255), m_Rnd.[Next](0, 255), m_Rnd.[Next](0, 255))
    End Function


    Private Sub Panel1_LostFocus(sender As Object, e As System.EventArgs) Handles Panel1.LostFocus
    End Sub

    ''' <summary>
    ''' Label2 shows the position under the pointer. scaler is pixels per position, so for a
    ''' 5000-long sequence (scaler 0.2), x = 500 reads 2500. Label3 and newlabel3 follow the pointer
    ''' as cursors.
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        Panel1.Select()

        Label2.Text = CInt(e.X / scaler)
        Label3.Left = e.X
        newlabel3.Left = e.X
        If muscledbool = False Then
            Label30.ForeColor = Color.Red
            Label30.Text = "NOT ALIGNED"
        Else
            Label30.ForeColor = Color.Green
            Label30.Text = "-"
        End If

    End Sub

    ''' <summary>
    ''' Shared MouseMove handler for the query bar and the donor bars. e.X is relative to the label,
    ''' so lbl.Left is added to get the panel x.
    ''' </summary>
    Private Sub Dynamicmouse(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim lbl As Label = DirectCast(sender, Label)

        Label3.Left = e.X + lbl.Left
        Label4.Text = lbl.Text
        Label25.Text = lbl.Text
        Button8.Text = lbl.Text

        If muscledbool = True Then
            ' In aligned mode the x becomes an alignment column, and Label2 then gets the matching
            ' ungapped position in the hovered sequence.
            Label30.Text = CInt((e.X + lbl.Left) / scaler)

            Dim match As Match = major_donor_regex.Match(sender.Text)
            If match.Success Then
                Dim dono As String = match.Groups(1).ToString
                ' Aligned sequences are keyed "acceptor-donor"; the query's own alignment uses the
                ' acceptor on both sides.
                Dim muscle_seq As String = muscleseqhash(ListBox4.SelectedItem.ToString & "-" & dono)
                Try
                    ' Counts the non-gap characters before the column: for "AC--GT" at column 4,
                    ' the prefix "AC--" gives 2. A column past the sequence end, or a missing
                    ' sequence, throws and leaves Label2 unchanged.
                    Dim muscleunaligned As String = Len(muscle_seq.Substring(0, Label30.Text).Replace("-", ""))
                    Label2.Text = muscleunaligned

                Catch
                End Try
            Else
                Dim match2 As Match = donoregex.Match(sender.Text)
                If match2.Success Then
                    Dim dono As String = match2.Groups(1).ToString
                    Dim muscle_seq As String = muscleseqhash(ListBox4.SelectedItem.ToString & "-" & dono)
                    Try
                        Dim muscleunaligned As String = Len(muscle_seq.Substring(0, Label30.Text).Replace("-", ""))
                        Label2.Text = muscleunaligned

                    Catch
                    End Try

                Else

                    ' The query bar matches neither donor pattern, so it is recognised by its text
                    ' prefix.
                    If sender.text.contains("Query sequence (") Then
                        Dim muscle_seq As String = muscleseqhash(ListBox4.SelectedItem.ToString & "-" & ListBox4.SelectedItem.ToString)

                        Try
                            Dim muscleunaligned As String = Len(muscle_seq.Substring(0, Label30.Text).Replace("-", ""))
                            Label2.Text = muscleunaligned

                        Catch
                        End Try

                    End If
                End If
            End If
        Else
            ' Without an alignment, the x maps straight to a sequence position.
            Label2.Text = CInt((e.X + lbl.Left) / scaler)
        End If

    End Sub

    ''' <summary>
    ''' Variant for labels whose Name carries an accession matched by acceptor_regex. The
    ''' description shown comes from Form1.genbankexp_hash for that accession, and the cursor moved
    ''' is newlabel3.
    ''' </summary>
    Private Sub Dynamicmouse8(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim lbl As Label = DirectCast(sender, Label)

        newlabel3.Left = e.X + lbl.Left
        Dim x As Match = acceptor_regex.Match(lbl.Name)
        Dim name As String
        name = x.Groups(1).ToString

        Label4.Text = lbl.Name & "  (" & Form1.genbankexp_hash.Item(name) & ")"
        Label25.Text = lbl.Name & "  (" & Form1.genbankexp_hash.Item(name) & ")"
        Button8.Text = lbl.Text

        If muscledbool = True Then
            Label30.Text = CInt((e.X + lbl.Left) / scaler)

            Dim match As Match = donoregex.Match(sender.Text)
            If match.Success Then
                Dim dono As String = match.Groups(1).ToString
                Dim muscle_seq As String = muscleseqhash(ListBox4.SelectedItem.ToString & "-" & dono)

                Try
                    Dim muscleunaligned As String = Len(muscle_seq.Substring(0, Label30.Text).Replace("-", ""))
                    Label2.Text = muscleunaligned

                Catch
                End Try
            Else

                If sender.text.contains("Query sequence (") Then
                    Dim muscle_seq As String = muscleseqhash(ListBox4.SelectedItem.ToString & "-" & ListBox4.SelectedItem.ToString)

                    Try
                        Dim muscleunaligned As String = Len(muscle_seq.Substring(0, Label30.Text).Replace("-", ""))
                        Label2.Text = muscleunaligned

                    Catch
                    End Try

                End If

            End If
        Else
            Label2.Text = CInt((e.X + lbl.Left) / scaler)
        End If


    End Sub
    Private Sub Dynamicmouse1(sender As Object, e As System.EventArgs)
        Dim lbl As Label = DirectCast(sender, Label)

        ' Clears the hover text when the pointer leaves a bar.
        Label4.Text = vbNullString
        Label25.Text = vbNullString

    End Sub

    ''' <summary>
    ''' Setting TextBox1 to an acceptor accession draws its bars. The handler ends by setting the
    ''' text to "ready", which raises this event again and stops at the early exit.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        ' Aligned mode is used only when the acceptor has an entry in acceptorshash. The second
        ' pass ("ready", see below) keeps the flag that the first pass set.
        If acceptorshash(TextBox1.Text) <> Nothing Then
            muscledbool = True
        ElseIf TextBox1.Text <> "ready" Then
            muscledbool = False

        End If


        Dim prevdonor As String = ""
        Dim prevlabel As Label = Nothing

        If TextBox1.Text = "ready" Then
            Exit Sub

        End If

        Dim rowtop As Integer = 0
        ' The query bar spans the full 1000-pixel width, which the scaler below maps onto the
        ' whole sequence or alignment.
        Dim ttext As New Label


        ttext.Name = "Label" & 0
        ttext.BackColor = Color.Silver
        ttext.AutoSize = False


        ttext.Width = 1000
        ttext.Left = 0
        AddHandler ttext.MouseMove, AddressOf Dynamicmouse

        AddHandler ttext.MouseLeave, AddressOf Dynamicmouse1

        ttext.Height = 20
        ttext.BorderStyle = BorderStyle.FixedSingle
        ttext.TextAlign = ContentAlignment.MiddleCenter
        If muscledbool = True Then
            ttext.Text = "Query sequence (" & TextBox1.Text & " - " & Form1.genbankexp_hash.Item(TextBox1.Text) & ") " & "Sequence size: " & Len(Form1.Seqhash.Item(TextBox1.Text)) & " Alignment size: " & Len(muscleseqhash(TextBox1.Text & "-" & TextBox1.Text))
        Else
            ttext.Text = "Query sequence (" & TextBox1.Text & " - " & Form1.genbankexp_hash.Item(TextBox1.Text) & ") Sequence size: " & Len(Form1.Seqhash.Item(TextBox1.Text))

        End If

        ttext.Top = 0
        Panel1.Controls.Add(ttext)
        ttext.BringToFront()
        ttext.Image = My.Resources.bg


        If muscledbool = True Then
            ' Gives pixels per position; a 2000-column alignment gives 0.5.
            scaler = 1000 / Len(muscleseqhash(TextBox1.Text & "-" & TextBox1.Text))
        Else
            scaler = 1000 / Len(Form1.Seqhash.Item(TextBox1.Text))
        End If


        ' When the query has an aligned copy, the query bar is narrowed to the columns from its
        ' first to its last non-gap character.
        For Each key In muscleseqhash.Keys

            If key = ListBox4.Text & "-" & ListBox4.Text Then


                Dim seq As String = muscleseqhash(key)
                Dim position As Integer = 0
                Dim vara As Integer
                Dim first As Integer
                Dim second As Integer
                Dim counter As Integer = 0
                vara = Len(seq.Replace("-", ""))

                ' Walks the columns until all vara residues are counted. For "--ACG-T-", vara is
                ' 5, first becomes 2 and second becomes 6, so the bar starts at 2*scaler and is
                ' 4*scaler wide.
                While counter < vara


                    If seq.Substring(position, 1) <> "-" Then
                        counter += 1
                    End If
                    If counter = 1 And seq.Substring(position, 1) <> "-" Then
                        first = position

                    End If

                    If counter = vara Then

                        second = position

                    End If
                    position += 1

                End While

                ttext.Left = first * scaler
                ttext.Width = second * scaler - ttext.Left

            End If
        Next
        ' Draws one bar for each ListBox3 span of this acceptor; the fields are acceptor, donor,
        ' start, end and length.
        For i = 0 To ListBox3.Items.Count - 1

            Dim span_fields As String() = ListBox3.Items(i).ToString.Split(New Char() {" "c})
            Dim key As String = span_fields(0).Trim
            Dim value As String = span_fields(1).Trim
            Dim ref_start As Integer = CInt(span_fields(2).Trim)
            Dim ref_end As Integer = CInt(span_fields(3).Trim)
            Dim coverage As Integer = CInt(span_fields(4).Trim)

            If key = TextBox1.Text Then

                ' Each new donor row moves down 30 pixels, and its bar is 10 high, starting 10
                ' below the row top.
                rowtop += 30

                Dim lab1 As New System.Windows.Forms.Label
                Dim colorised As Boolean = False
                lab1.Name = "Label" & rowtop
                lab1.AutoSize = False


                lab1.Width = ((coverage) * scaler)
                lab1.Height = 10
                lab1.Top = rowtop + 10

                lab1.Text = "Possible donor: " & value & " - " & Form1.genbankexp_hash.Item(value) & " Coverage: " & ref_start & " - " & ref_end & " Total sequence size: " & Len(Form1.dbhash(value))

                ' Colours are remembered per acceptor and bar text, so drawing the same acceptor
                ' again reuses them instead of taking more palette entries.
                If colorhash.ContainsKey(key & "-" & lab1.Text) Then
                    lab1.BackColor = colorhash(key & "-" & lab1.Text)
                    lab1.ForeColor = colorhash(key & "-" & lab1.Text)
                Else
                    colorise(lab1)
                    colorised = True
                    colorhash(key & "-" & lab1.Text) = lab1.BackColor
                End If

                ' Start and width use the same scaler, so a span from 100 to 250, of length 150,
                ' sits at x 50 and is 75 wide when the scaler is 0.5.
                lab1.Left = ref_start * scaler
                lab1.BorderStyle = BorderStyle.FixedSingle
                AddHandler lab1.MouseMove, AddressOf Dynamicmouse
                AddHandler lab1.MouseLeave, AddressOf Dynamicmouse1

                AddHandler lab1.MouseClick, AddressOf Rightmouse


                Panel1.Controls.Add(lab1)
                lab1.BringToFront()


                ' A further span of the same donor as the previous entry moves up onto that
                ' donor's row, gives back the row offset and any palette slot just taken, and
                ' copies its colour.
                If prevdonor = value Then
                    lab1.Top -= 30
                    If colorised Then colorcount -= 1
                    rowtop -= 30
                    lab1.BackColor = prevlabel.BackColor
                    lab1.ForeColor = prevlabel.ForeColor
                End If
                ListBox1.Items.Add(ref_start)
                ListBox2.Items.Add(coverage)
                Label3.SendToBack()

                prevlabel = lab1
                prevdonor = value
            End If

        Next

        ' Triggers the second TextChanged pass, which exits early.
        TextBox1.Text = "ready"
    End Sub



    Private Sub ListBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox4.MouseLeave
        ' The hint is cleared on leave only while the list itself is disabled.
        If Not ListBox4.Enabled Then
            Label20.Text = ""
        End If
    End Sub

    Private Sub ListBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox4.MouseMove
        ' Explains why the list does not respond while Panel6 is disabled.
        If Not Panel6.Enabled Then
            Label20.Text = "You can only select an item, change filtering and edit sequences from the general panel"

        End If
    End Sub


End Class
