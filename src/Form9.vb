Option Compare Text
''' <summary>
''' Option Compare Text makes = and &lt;&gt; on strings in this file case-insensitive, so IDs,
''' region names and bar texts match regardless of case.
''' </summary>
Public Class Form9
    Private everythingok As Boolean
    ''' <summary>
    ''' Pixels per alignment column, so the whole reference spans Panel1's 1000 pixels. A
    ''' 2000-column reference gives 0.5, and column 400 draws at x 200. This is computed once, when
    ''' the form is created.
    ''' </summary>
    Private scaler As Double = 1000 / Len(Form7.Seqhash(Form7.ComboBox1.Text)) 'used for displaying the feature result on screen
    ''' <summary>
    ''' 0 means mismatch and 1 means match. The defaults agree with the Mismatch buttons checked at
    ''' start.
    ''' </summary>
    Public gapvsgap As Integer = 0 'these two will control the scoring of the gaps in the alignment 
    Public gapvsnongap As Integer = 0 'these two will control the scoring of the gaps in the alignment 
    Dim bmp5 As Image
    Private bmp1 As Bitmap
    Dim passed_the_check As Boolean = False
    Dim somethingfoundat As Integer = -1
    Dim datagridviewcolumn As Integer = 0
    ''' <summary>
    ''' Drops rows whose cells are all Nothing or "". everythingok is set only if every remaining
    ''' filled row has its first five columns filled.
    ''' </summary>
    Private Sub remove_dgv_empty_rows()
Rescan:
        Dim emptyrow As Boolean = True 'is the row empty
        Dim removedanyrow As Boolean = False 'have we removed any row
        'this double loop will remove every single completely empty row
        For Each row As DataGridViewRow In Me.DataGridView1.Rows
            emptyrow = True
            For cell = 0 To row.Cells.Count - 1
                If row.Cells(cell).Value IsNot Nothing Then
                    If row.Cells(cell).Value <> "" Then
                        emptyrow = False
                        Exit For
                    End If
                End If
            Next
            If emptyrow Then
                If Not row.IsNewRow Then
                    Me.DataGridView1.Rows.Remove(row)
                    removedanyrow = True
                End If

            End If
        Next
        ' The pass restarts until one removes nothing, so rows enumerated after a removal are
        ' checked again on a clean pass.
        If removedanyrow Then GoTo Rescan 'this is for checking if there are any invisible blank rows left and if there are (because of gaps) repeat the removing sub etc
        'check if all values are filled
        Me.DataGridView1.ClearSelection()
        If Me.DataGridView1.Rows.Count > 0 Then
            ' The last row is the new-row placeholder, and the last column (reference sequence) is
            ' not required here. ComboBox3's items must stay in column order because the message
            ' indexes them by column.
            For row_number = 0 To Me.DataGridView1.Rows.Count - 2
                For cell = 0 To Me.DataGridView1.Rows(row_number).Cells.Count - 2

                    ' = Nothing on a cell value is also true for "", so cleared cells count as
                    ' empty.
                    If Me.DataGridView1.Rows(row_number).Cells(cell).Value = Nothing Then
                        Me.DataGridView1.CurrentCell = Me.DataGridView1(cell, row_number)
                        MsgBox(Me.ComboBox3.Items(cell) & " field is empty at row: " & row_number + 1)
                        everythingok = False
                        Exit Sub
                    End If
                Next
            Next
        End If
        everythingok = True
    End Sub
    Private Sub add_to_panel_1()
        'This sub will produce the singfeature graph in panel1 in form9
        Me.Panel1.Controls.Clear()
        Dim label_top As Integer = 1
        Form7.colorcount = 0
        ' Each checked sequence gets one bar from its first to its last non-gap column. The
        ' reference named in Form7.ComboBox1 becomes the 20-high "headlabel" at top 0, and the
        ' others become 10-high bars at 40, 70, 100 and so on. Example: "--ACGT-" gives start 2,
        ' end 5 and size 4.
        For sequence_number = 0 To Form7.CheckedListBox1.CheckedItems.Count - 1 'find the longest sub so that we will know how long we need to draw
            Dim sequence As String = Form7.Seqhash(Form7.CheckedListBox1.CheckedItems(sequence_number))
            Dim seqlength As Integer = Len(Form7.Seqhash(Form7.CheckedListBox1.CheckedItems(sequence_number)))

            ' In VB a Dim without an initializer inside a loop keeps its value from the previous
            ' pass. An all-gap entry therefore reuses the bounds of the sequence before it, and
            ' initialst and initialend below behave the same way.
            Dim start_point_global As Integer
            Dim end_point_global As Integer
            For position = 0 To seqlength - 1
                ' now after we have found the longest sub we will find where it starts
                Dim first_letter As String = Form7.Seqhash(Form7.CheckedListBox1.CheckedItems(sequence_number)).Substring(position, 1)
                If Not first_letter = "-" Then
                    start_point_global = position
                    Exit For
                End If
            Next
            ' now after we have found the longest sub we will find where it Ends
            For position_from_end = 0 To seqlength - 1
                Dim last_letter As String = Form7.Seqhash(Form7.CheckedListBox1.CheckedItems(sequence_number)).Substring(seqlength - 1 - position_from_end, 1)
                If Not last_letter = "-" Then
                    end_point_global = seqlength - 1 - position_from_end
                    Exit For
                End If
            Next


            Dim size As Integer = end_point_global - start_point_global + 1 'so we will know the size of the subject to add to the legend
            If Form7.CheckedListBox1.CheckedItems(sequence_number).ToString = Form7.ComboBox1.Text Then 'add a head label if a reference sequence is chosen
                'start of the altered part of the addtolabel1 to make it so we will have te querysequence at the top of the picture
                Dim reflabel As New Label
                ' Button11_Click finds this label by name when only the query sequence is to be
                ' captured.
                reflabel.Name = "headlabel"
                reflabel.Text = Form7.ComboBox1.Text
                reflabel.Height = 20
                reflabel.Left = start_point_global * scaler 'point does not correspond to the real point the scale is handled on the single feature form
                reflabel.Width = size * scaler
                reflabel.BorderStyle = BorderStyle.FixedSingle
                reflabel.TextAlign = ContentAlignment.MiddleCenter
                reflabel.Top = 0
                reflabel.BackColor = Color.Silver
                reflabel.Visible = True
                Me.Panel1.Controls.Add(reflabel)
            Else
                Dim sublabelx As New Label
                'start of the code to insert "line_length" amounts of the subject to the bottom portion of the "resultpanel""
                sublabelx.Text = Form7.CheckedListBox1.CheckedItems(sequence_number).ToString
                ' colorise_subjectlabel_with_legendcolors uses this name to find the legend entry
                ' with the same text.
                sublabelx.Name = sublabelx.Text 'because, is there is a dublicate name no length will be added
                sublabelx.Height = 10
                sublabelx.Left = start_point_global * scaler 'point does not correspond to the real point the scale is handled on the single feature scale
                sublabelx.Width = size * scaler

                sublabelx.BorderStyle = BorderStyle.FixedSingle
                sublabelx.Top = 30 * label_top + 10
                colorise_subjectlabel_with_legendcolors(sublabelx) 'get the label backcolor same as the colorscheme underneath also name and visibility
                sublabelx.Visible = True

                Me.Panel1.Controls.Add(sublabelx)
                label_top += 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Takes the colour of the "----" swatch at the same top as the legend entry named like the
    ''' label. Back and fore colour are the same, so the bar text is hidden. With no matching entry,
    ''' legend_top stays 0 and a swatch at top 0 is used if there is one.
    ''' </summary>
    Private Sub colorise_subjectlabel_with_legendcolors(ByVal thelabel As Label)
        'colorice the label with the color used in the legend
        Dim legend_top As Double
        For Each ctrl In Form6.SplitContainer1.Panel2.Controls
            If ctrl.Text = thelabel.Name Then
                legend_top = ctrl.top
                Exit For
            End If
        Next
        For Each ctrl In Form6.SplitContainer1.Panel2.Controls
            If ctrl.top = legend_top And ctrl.text = "----" Then
                thelabel.BackColor = ctrl.backcolor
                thelabel.ForeColor = ctrl.backcolor
            End If
        Next
    End Sub
    Public Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Empty cells are checked first, then IDs and numbers. The grid is hidden only after both
        ' checks pass.
        remove_dgv_empty_rows() 'first remove tha last empty row you always have
        If Not everythingok Then Exit Sub
        check_the_datagrid()

        If Not passed_the_check Then Exit Sub 'dont do anything if the data in the datagrid is not correct
        Me.Button11.Enabled = True
        Me.Button12.Visible = False
        Me.Button13.Enabled = True
        Me.Button13.Visible = True
        Me.DataGridView1.Visible = False
        add_to_panel_1()
        Dim alreadydone As Boolean = False 'this iteration will go until all possible occurances of the data from the datagrid are found regardless of edition
        If alreadydone Then Exit Sub

        Dim maxright As Integer = 0
        Dim maxbottom As Integer = 0
        ' Reset first so that only a clean second pass through remove_dgv_empty_rows leaves it
        ' true and lets the drawing run.
        everythingok = False 'this is to make sure no empty values are found in the datagridview
        remove_dgv_empty_rows() 'first remove tha last empty row you always have
        If everythingok Then
            Me.Panel1.Visible = True
            Me.Panel1.Top = 0
            Me.Panel1.Height = 365
            Me.Panel1.BringToFront()
            Dim region_names As New List(Of String)
            ' Distinct column 1 values in first-seen order, one per region name. Each name gets
            ' its own colour through Label1.
            For rw As Integer = 0 To Me.DataGridView1.RowCount - 1 'go through the datagrid field by field and collect all feature names
                Dim nextvalue As String = Me.DataGridView1.Item(1, rw).Value 'if they are deleted or added there will be null values vacuum sequence see else
                Dim same As Boolean = False
                For lstindex = 0 To region_names.Count - 1
                    If region_names(lstindex) = nextvalue Then same = True : Exit For
                Next
                If Not same Then region_names.Add(nextvalue) Else same = False
            Next
            For Each region_name As String In region_names 'procces each feature separately and firstly twork on the drawing of the head label(s)
                Form2.colorise_motifs(Label1) 'this will determine the color of the different regions types and thus colorise them
                Dim pictureconstatnty As Integer = 0
                For rowincounter As Integer = 0 To Me.DataGridView1.RowCount - 1 'finer grained iteration through field for each features
                    ' seqid takes column 0 (header "Sequence ID") and motifname takes column 1
                    ' (header "Motif Name"). The bar match below uses seqid, and the grouping by
                    ' region_name uses motifname.
                    Dim seqid As String = Me.DataGridView1.Item(0, rowincounter).Value
                    Dim motifname As String = Me.DataGridView1.Item(1, rowincounter).Value
                    Dim start_position As String = Me.DataGridView1.Item(2, rowincounter).Value
                    Dim end_position As String = Me.DataGridView1.Item(3, rowincounter).Value
                    Dim commentsinfeature As String = Me.DataGridView1.Item(4, rowincounter).Value
                    Dim counter As Integer = 0 'this will be controled by the next loop
                    Dim initialst As Integer 'the start point
                    Dim initialend As Integer 'the end point
                    ' Stops at the first row with an empty column 0 or column 5, so later rows are
                    ' not drawn for this region name.
                    If seqid = Nothing Then Exit For 'we reach the blank (new) row at the buttom thus no more data
                    Dim reference_id As String = Me.DataGridView1.Item(5, rowincounter).Value
                    If reference_id = Nothing Then Exit For ' the experimental seq is mandatory so we will exit the function at this point if empty
                    Dim sequence As String = Form7.Seqhash(reference_id)
                    ' Maps the 0-based residue positions to alignment columns by counting the
                    ' non-gap letters in the reference sequence's alignment. Example: "A-CG-T"
                    ' with start 1 and end 3 gives columns 2 and 5.
                    For indexi = 0 To Len(sequence) - 1 ' this iteration will control where the features start and end
                        Dim letter = sequence.Substring(indexi, 1)
                        If Not letter = "-" Then
                            ' A start or end equal to the residue count is never reached, so the
                            ' matching variable keeps its earlier value.
                            If counter = start_position Then initialst = indexi 'the start point
                            If counter = end_position Then initialend = indexi 'the end point
                            counter += 1
                        End If
                    Next
                    start_position = initialst
                    end_position = initialend

                    If motifname = region_name Then
                        Dim newlabel3 As New Label
                        ' The name is unique per row, so the overlap check leaves out only the
                        ' label itself.
                        newlabel3.Name = motifname & "-" & rowincounter
                        newlabel3.Height = 20
                        newlabel3.BorderStyle = BorderStyle.FixedSingle
                        newlabel3.Text = commentsinfeature
                        ' Left is rounded to an Integer before the width is taken from it. With
                        ' scaler 0.5, columns 10 to 100 give left 5 and width 45.
                        newlabel3.Left = start_position * scaler
                        newlabel3.Width = end_position * scaler - newlabel3.Left
                        newlabel3.BackColor = Label1.BackColor
                        newlabel3.BringToFront()
                        For Each ctrl In Me.Panel1.Controls

                            If ctrl.text.ToString = seqid Then
                                pictureconstatnty = ctrl.top
                                Me.Panel1.Controls.Add(newlabel3)
                                Dim goleft As Boolean = False
                                'if the label found here intersects any of the exisiting ones draw it after it
                                newlabel3.Height = 2 * newlabel3.Height
                                newlabel3.Top = pictureconstatnty - newlabel3.Height
                                For Each otherlabel In Me.Panel1.Controls

                                    If otherlabel.Bounds.IntersectsWith(newlabel3.Bounds) And otherlabel.name <> newlabel3.Name And otherlabel.name <> "newlabel3" Then
                                        goleft = True
                                    End If
                                Next
                                ' Example with the bar at top 70: with no overlap the label sits
                                ' at 50 to 70. With an overlap every control from 70 down moves
                                ' 20, and the label takes 70 to 90, directly above the moved bar.
                                If goleft Then 'all labels with top higher than the ones below should be shifted down to accomodate it and its going in the end
                                    For Each otherlabel In Me.Panel1.Controls
                                        If otherlabel.top >= pictureconstatnty Then otherlabel.top += newlabel3.Height / 2
                                    Next
                                    newlabel3.Top += newlabel3.Height
                                    newlabel3.Height = newlabel3.Height / 2 'normally size is too high 40 so it should be 20 everytime
                                Else
                                    newlabel3.Top += newlabel3.Height / 2
                                    newlabel3.Height = newlabel3.Height / 2
                                End If
                                'so no label must reach pas the top of the figure
                                If newlabel3.Top < 0 Then 'if the top is on the drawing reduce by one so its visible on the top of the drawing, not below
                                    For Each otherlabel In Me.Panel1.Controls
                                        If otherlabel.name <> "newlabel3" And otherlabel.top >= 0 Then 'the latter to check only current features
                                            otherlabel.top += newlabel3.Height
                                        End If
                                    Next
                                    newlabel3.Top += newlabel3.Height
                                End If
                                Exit For
                            End If

                        Next
                    End If
                Next
            Next
        End If
        For Each ctrl In Me.Panel1.Controls
            If ctrl.name <> "newlabel3" And ctrl.bottom > maxbottom Then maxbottom = ctrl.bottom
        Next ' make it return the overall height

        Me.Panel1.AutoScroll = True
        Me.Panel1.Visible = True
        Me.Button13.Enabled = True
        Me.Button13.Visible = True
        Me.Button12.Enabled = False
        Me.Panel1.Visible = True
        ' Label1 only held the bar colour and now blends into the form background.
        Label1.BackColor = Me.BackColor 'hide the template label

    End Sub
    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Me.DataGridView1.Rows.Add()
        Me.DataGridView1.Rows.Add()
        Me.DataGridView1.Rows.Add()
        Me.DataGridView1.Rows.Add()
        Me.DataGridView1.Rows.Add()
        Me.DataGridView1.Rows.Add()
        Me.DataGridView1.Rows.Add()
        Me.DataGridView1.Item(0, 0).Value = "HQ738299"
        Me.DataGridView1.Item(1, 0).Value = "motif1"
        Me.DataGridView1.Item(2, 0).Value = "10"
        Me.DataGridView1.Item(3, 0).Value = "100"
        Me.DataGridView1.Item(4, 0).Value = "motif1"
        Me.DataGridView1.Item(0, 1).Value = "HQ738299"
        Me.DataGridView1.Item(1, 1).Value = "motif2"
        Me.DataGridView1.Item(2, 1).Value = "110"
        Me.DataGridView1.Item(3, 1).Value = "180"
        Me.DataGridView1.Item(4, 1).Value = "motif2"

        Me.DataGridView1.Item(0, 2).Value = "EU684056"
        Me.DataGridView1.Item(1, 2).Value = "motif1"
        Me.DataGridView1.Item(2, 2).Value = "10"
        Me.DataGridView1.Item(3, 2).Value = "100"
        Me.DataGridView1.Item(4, 2).Value = "motif1"
        Me.DataGridView1.Item(0, 3).Value = "HQ738301"
        Me.DataGridView1.Item(1, 3).Value = "motif2"
        Me.DataGridView1.Item(2, 3).Value = "110"
        Me.DataGridView1.Item(3, 3).Value = "180"
        Me.DataGridView1.Item(4, 3).Value = "motif2"
        Me.DataGridView1.Item(0, 4).Value = "HQ738301"
        Me.DataGridView1.Item(1, 4).Value = "motif3"
        Me.DataGridView1.Item(2, 4).Value = "200"
        Me.DataGridView1.Item(3, 4).Value = "280"
        Me.DataGridView1.Item(4, 4).Value = "motif3"
        Me.DataGridView1.Item(0, 5).Value = "EF015021"
        Me.DataGridView1.Item(1, 5).Value = "motif3"
        Me.DataGridView1.Item(2, 5).Value = "200"
        Me.DataGridView1.Item(3, 5).Value = "280"
        Me.DataGridView1.Item(4, 5).Value = "motif3"
        Me.DataGridView1.Item(0, 6).Value = "EF015021"
        Me.DataGridView1.Item(1, 6).Value = "motif1"
        Me.DataGridView1.Item(2, 6).Value = "10"
        Me.DataGridView1.Item(3, 6).Value = "100"
        Me.DataGridView1.Item(4, 6).Value = "motif1"
        Me.DataGridView1.Item(0, 7).Value = "EF015021"
        Me.DataGridView1.Item(1, 7).Value = "motif4"
        Me.DataGridView1.Item(2, 7).Value = "50"
        Me.DataGridView1.Item(3, 7).Value = "150"
        Me.DataGridView1.Item(4, 7).Value = "motif4"

    End Sub

    Public Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Me.Button11.Enabled = False
        Me.Button13.Visible = False
        Me.Button12.Visible = True
        Me.Button12.Enabled = True
        Me.DataGridView1.Visible = True
        Me.Panel1.Visible = False
    End Sub

    Public Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Only one respanel is kept on Form6. resultsformResize and respanel_zoom find it by this
        ' name.
        For Each ctrl In Form6.Controls
            If ctrl.name = "respanel" Then
                Form6.Controls.Remove(ctrl)
                ctrl.Dispose()
            End If
        Next
        Dim maxright As Integer = 0
        Dim maxbottom As Integer = 0
        Dim orginpanelwidth = Panel1.Width
        For Each ctrl As Control In Panel1.Controls
            If (ctrl.Name <> "newlabel3") Then
                If ctrl.Right > maxright Then maxright = ctrl.Right
                If ctrl.Bottom > maxbottom And ctrl.Height < 80 Then maxbottom = ctrl.Bottom 'the second check will leave out the relocatian gfeature labels
            End If
            ' With CheckBox6 checked, the head label's right and bottom overwrite the values
            ' instead of being maximised. The capture then stops at the reference bar and the
            ' region labels above it.
            If CheckBox6.Checked Then
                'only trace the topleft corner that can be found in the headlabel
                If ctrl.Name = "headlabel" Then
                    maxbottom = ctrl.bottom
                    maxright = ctrl.right
                    Exit For
                End If
            End If
        Next
        ' The panel is grown to the content plus one scroll bar width so no scroll bar covers the
        ' capture. With maxright 900, maxbottom 130 and a 17-pixel bar, the panel becomes 917 by
        ' 147 and the bitmap 900 by 130.
        Panel1.Width += (maxright - Panel1.Width) + SystemInformation.VerticalScrollBarWidth
        Panel1.Height += (maxbottom - Panel1.Height)
        Panel1.Height = maxbottom + SystemInformation.VerticalScrollBarWidth 'From MSDN; Scroll bars might occupy this height if the passed value is the screen height
        'this part produces a bitmap of the picture produced by the pietureboxed above for saving it as a picture
        Dim newbitmap1 As New Bitmap(Panel1.Width - SystemInformation.VerticalScrollBarWidth, Panel1.Height - SystemInformation.VerticalScrollBarWidth)
        Panel1.DrawToBitmap(newbitmap1, Panel1.ClientRectangle)
        drawtobitmap_with_children(Panel1, newbitmap1)
        If PictureBox1.BackgroundImage IsNot Nothing Then PictureBox1.BackgroundImage.Dispose()
        PictureBox1.BackgroundImage = newbitmap1
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        PictureBox1.Width = maxright
        PictureBox1.Height = maxbottom

        Panel1.Height = 354
        Panel1.Width = orginpanelwidth

        Panel1.Visible = True
        Dim respanel As New Panel
        respanel.Height = 200
        respanel.Dock = DockStyle.Top
        respanel.Name = "respanel"
        ' MouseMove on the panel, the picture and the chart realigns the picture with the chart
        ' axis after a resize.
        AddHandler respanel.MouseMove, AddressOf resultsformResize
        'group the picturebox and the chart
        AddHandler respanel.MouseWheel, AddressOf respanel_zoom
        AddHandler respanel.KeyDown, AddressOf Form7.chartKeyDown
        AddHandler respanel.KeyUp, AddressOf Form7.chartKeyUp
        Dim use_simplot As Boolean = False
        Form6.Controls.Add(respanel) ' In this panel we puts the simplot and the figure from single feature
        ' Docking is applied from the back of the z-order, so respanel takes the top edge and the
        ' split container fills what is left.
        respanel.SendToBack()
        Form6.SplitContainer1.BringToFront()
        respanel.BackColor = Color.White
        Dim respicture As New PictureBox
        respicture.SizeMode = PictureBoxSizeMode.StretchImage
        respicture.Image = PictureBox1.BackgroundImage
        respicture.Top = 0
        respicture.Height = 200
        AddHandler respicture.MouseMove, AddressOf resultsformResize
        AddHandler respicture.MouseWheel, AddressOf respanel_zoom
        RemoveHandler Form6.Chart1.MouseMove, AddressOf resultsformResize
        AddHandler Form6.Chart1.MouseMove, AddressOf resultsformResize
        Dim chartxmax As Integer = Form6.Chart1.ChartAreas(0).AxisX.Maximum
        ' The picture spans the chart's X axis in pixels from 0 to its maximum, and its height
        ' keeps the captured aspect ratio. An 800-pixel axis and a 900 by 130 capture give a
        ' height of about 115.
        respicture.Left = Form6.Chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0) 'this is the left boundary to which the simplot is trimmed 
        respicture.Width = Form6.Chart1.ChartAreas(0).AxisX.ValueToPixelPosition(chartxmax) - Form6.Chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
        respicture.Height = respicture.Width * PictureBox1.Height / PictureBox1.Width
        respanel.Height = respicture.Height
        respanel.Controls.Add(respicture) 'also resizable
        Dim myresultpanel As Panel = Form6.SplitContainer1.Panel2
        Dim mysimplot As DataVisualization.Charting.Chart = Form6.Chart1
        Me.Button11.Enabled = False
        Me.Button13.Visible = False
        Me.Button12.Visible = True
        Me.Button12.Enabled = True
        Me.DataGridView1.Visible = True
        Me.Panel1.Visible = False
    End Sub
    Private Sub resultsformResize(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim simplotleft As Integer = 0
        Dim simplotwidth As Integer = 0
        Dim chartxmax As Integer = Form6.Chart1.ChartAreas(0).AxisX.Maximum
        simplotleft = Form6.Chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
        simplotwidth = Form6.Chart1.ChartAreas(0).AxisX.ValueToPixelPosition(chartxmax) - Form6.Chart1.ChartAreas(0).AxisX.ValueToPixelPosition(0)
        For Each grpanel In Form6.Controls
            If grpanel.Name = "respanel" Then

                ' The panel takes focus so later wheel events reach respanel_zoom.
                grpanel.focus()
                ' Every child of respanel is cast to PictureBox here and in respanel_zoom, so the
                ' panel must hold only picture boxes.
                For Each picbox As PictureBox In grpanel.Controls
                    picbox.Left = simplotleft
                    picbox.Width = simplotwidth
                Next
            End If
        Next
    End Sub

    Private Sub respanel_zoom(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If sender.name = "respanel" Then
            For Each pic As PictureBox In sender.controls
                ' Wheel up shrinks the picture and the panel by 5 pixels; wheel down grows them.
                If e.Delta > 0 Then
                    pic.Height -= 5
                    sender.Height -= 5
                Else
                    pic.Height += 5
                    sender.Height += 5
                End If
            Next
        End If
    End Sub
    Private Sub Label27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label27.Click
        ' Panel7 starts 117 high, so the first click collapses the options to the 20-pixel title
        ' row.
        If Me.Panel7.Height < 106 Then
            Me.Panel7.Height = 106
        Else
            Me.Panel7.Height = 20
        End If
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        gapvsgap = 1 'match
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        gapvsgap = 0 'mismatch
    End Sub
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        gapvsnongap = 1 'Match
    End Sub
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        gapvsnongap = 0 'mismatch
    End Sub

    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim bmp1 As Bitmap = New Bitmap(Form6.Width, Form6.Height)
        Form6.DrawToBitmap(bmp1, New System.Drawing.Rectangle(0, 0, Form6.Width, Form6.Height))
        drawtobitmap_with_children(Form6, bmp1)
        ' The capture is kept in bmp5 because the file is written later, in
        ' SaveFileDialog1_FileOk, which runs only if the user confirms.
        If bmp5 IsNot Nothing Then bmp5.Dispose()
        bmp5 = bmp1

        SaveFileDialog1.FileName = "Simplot"
        SaveFileDialog1.DefaultExt = "png"
        SaveFileDialog1.Filter = "Png files (*.png)|*.png|All files (*.*)|*.*"
        SaveFileDialog1.ShowDialog()
        Beep()
    End Sub
    Private Function GetFormImage(ByVal senderf As Form) As Bitmap
        'to copy the desired form to the clip board.
        senderf.Focus()
        'to get the height and weidth of the user's screen.
        Dim size As New Size(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
        'creating the bitmap and capturing the senderf in itants
        Dim bitmap As New Bitmap(senderf.Bounds.Width, senderf.Bounds.Height - 8)
        Dim g As Graphics = Graphics.FromImage(bitmap)
        g.CopyFromScreen(New Point(senderf.Location.X, senderf.Location.Y), New Point(0, 0), size)
        Return bitmap
    End Function
    Private Sub SaveFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        ' Path.Combine returns its second argument when that argument is rooted, so the chosen
        ' full path is used as given.
        Dim tp As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, SaveFileDialog1.FileName)
        bmp5.Save(tp, Imaging.ImageFormat.Png)
    End Sub
    ''' <summary>
    ''' Every non-empty column 0 and column 5 value must be a key of Form1.Seqhash, and columns 2
    ''' and 3 must parse as Integer. The first failure shows a message and stops the check.
    ''' </summary>
    Private Sub check_the_datagrid()
        passed_the_check = True 'initialy
        Dim seqid_field = From row As DataGridViewRow In Me.DataGridView1.Rows Select CStr(row.Cells(0).Value) Distinct
        For Each seqid In seqid_field
            If seqid = Nothing Then Continue For
            If Not Form1.Seqhash.ContainsKey(seqid) And Not Form1.Seqhash.ContainsKey(seqid) Then passed_the_check = False : MsgBox("The ID " & seqid & " is not valid", vbExclamation) : Exit Sub
        Next
        Dim ref_sequences = From row As DataGridViewRow In Me.DataGridView1.Rows Select CStr(row.Cells(5).Value) Distinct
        For Each v In ref_sequences
            If v = Nothing Then Continue For
            If Not Form1.Seqhash.ContainsKey(v) Then passed_the_check = False : MsgBox("The ID " & v & " is not valid", vbExclamation) : Exit Sub
        Next
        Dim startp_values = From row As DataGridViewRow In Me.DataGridView1.Rows Select CStr(row.Cells(2).Value) Distinct
        For Each v In startp_values
            If v = Nothing Then Continue For
            Dim value As Integer
            If Not Integer.TryParse(v, value) Then passed_the_check = False : MsgBox("Invalid value for motif start point: " & v, vbExclamation) : Exit Sub
        Next
        Dim endp_values = From row As DataGridViewRow In Me.DataGridView1.Rows Select CStr(row.Cells(3).Value) Distinct
        For Each v In endp_values
            If v = Nothing Then Continue For
            Dim value As Integer
            If Not Integer.TryParse(v, value) Then passed_the_check = False : MsgBox("Invalid value for motif end point: " & v, vbExclamation) : Exit Sub
        Next
        For Each row As DataGridViewRow In Me.DataGridView1.Rows
            ' Skips the new-row placeholder. This relies on remove_dgv_empty_rows having run
            ' first, so column 3 holds a number.
            If row.Index = Me.DataGridView1.Rows.Count - 1 Then Exit For
            Dim end_position As Integer = row.Cells(3).Value
            Dim reference_id As String = CStr(row.Cells(5).Value)
            Dim sequence As String = Nothing

            If reference_id <> Nothing Then 'if this is not true at this point it should give error
                If Form1.Seqhash.ContainsKey(reference_id) Then sequence = CStr(Form1.Seqhash(reference_id))
            Else
                passed_the_check = False : MsgBox("Sequence to use as reference point field is empty at row: " & row.Index + 1) : Exit Sub
            End If
            ' Compares against the residue count without gaps. Positions count from 0, so "AC-GT"
            ' allows an end of 3 and rejects 4.
            If Len(sequence.Replace("-", "")) <= end_position Then passed_the_check = False : MsgBox("End position " & end_position & " out of range for sequence: " & reference_id) : Exit Sub
        Next
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
            If Me.DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value <> vbNullString Then
                Dim retrievedString As String = Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                For Each c As Char In retrievedString
                    ' Char.IsDigit rejects "-", so negative values are cleared here. It accepts
                    ' non-Latin digits, which pass here and are caught later by Integer.TryParse
                    ' in check_the_datagrid.
                    If Not Char.IsDigit(c) And Not c = vbNullChar Then 'if one character is not a digit
                        MessageBox.Show("Please enter a valid number value.")
                        Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = String.Empty

                        Exit For
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Nothing in Form9 assigns datagridviewcolumn, so the search always runs on column 0, whatever
    ''' ComboBox3 shows.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If Me.DataGridView1.Rows.Count <= 1 Then Exit Sub

        ' Searches from just after the last hit to the end, then once more from row 0. A full pass
        ' with no earlier hit shows the not-found message. With hits in rows 1 and 4, successive
        ' clicks select 1, 4, then 1 again.
        Do While True
            Me.DataGridView1.ClearSelection()
            ' Count - 2 leaves out the new-row placeholder at the bottom.
            For row As Integer = somethingfoundat + 1 To Me.DataGridView1.Rows.Count - 2
                If Me.DataGridView1.Item(datagridviewcolumn, row).Value <> vbNullString _
            And Me.DataGridView1.Item(datagridviewcolumn, row).Value <> "" Then
                    ' String.Contains is ordinal and case-sensitive, unlike the = comparisons that
                    ' Option Compare Text makes case-insensitive. An empty search text matches
                    ' every non-empty cell.
                    If Me.DataGridView1.Item(datagridviewcolumn, row).Value.contains(Me.TextBox3.Text) Then
                        'if a cell on datagridviewcolumn column contains textbox.text

                        Me.DataGridView1.RowsDefaultCellStyle.SelectionBackColor = _
                    System.Drawing.Color.LightGray
                        Me.DataGridView1.CurrentCell = Me.DataGridView1(datagridviewcolumn, row)

                        somethingfoundat = row 'prepare the next search
                        Exit Sub
                    End If
                End If
            Next
            If somethingfoundat = -1 Then
                Exit Do
            End If
            somethingfoundat = -1
        Loop
        MsgBox(Me.TextBox3.Text & " not found in " & Me.ComboBox3.Text & " field", MsgBoxStyle.Exclamation)
    End Sub
End Class
