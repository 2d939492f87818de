' Drives the start screen where the user picks one of three analyses and the files it needs, then
' hands the selection to Form1 and hides itself. Modes 0 and 1 need query, database and groups
' files, while the recombination mode needs only a query file. File choices go through Form1's own
' pickers, and the chosen paths come back through Form1's labels, where "-" means no file. The
' flags queryfile, databasefile and genbankexp then gate Button7_Click. A side panel clusters the
' query file with usearch: Button1_Click validates input and clears old outputs, BackgroundWorker1
' runs the tool, and RunWorkerCompleted parses centroids.fasta and clusters.uc into the public
' Hashtables and Form13's lists, or hands off to Form14 in autotrecs mode. Option Compare Text
' makes every = and <> on strings here case-insensitive, including the record-type tests on
' clusters.uc lines.
Option Compare Text
Imports System.IO

Public Class Form8
    ''' <summary>
    ''' Set by Button4_Click when a query path comes back and cleared by PictureBox3_Click;
    ''' Button7_Click and Button1_Click both require it.
    ''' </summary>
    Private queryfile As Boolean = False
    ''' <summary>
    ''' Public, so other forms can set them. databasefile follows Button5_Click and
    ''' PictureBox4_Click, and genbankexp follows Button8_Click in mode 1 and PictureBox7_Click.
    ''' Button7_Click needs both for modes 0 and 1.
    ''' </summary>
    Public databasefile As Boolean = False, genbankexp As Boolean = False
    Private annotationfile As Boolean = False
    Private thetime As Integer
    ''' <summary>
    ''' Kept as a String because it goes straight onto the usearch command line. Button1_Click
    ''' stores the percent divided by 100 (90 gives 0.9), and DoWork swaps a comma decimal separator
    ''' for a dot.
    ''' </summary>
    Private clustcutoff As String = 0.9
    ''' <summary>
    ''' Set True by Button1_Click and cleared by RunWorkerCompleted when centroids.fasta is missing
    ''' or can't be read; only a True value lets the completion message appear.
    ''' </summary>
    Private clustering_ok As Boolean
    Private cluster_regex1 As New System.Text.RegularExpressions.Regex("^(\S)")
    ''' <summary>
    ''' Matches a tab-separated clusters.uc record with at least ten non-empty fields. Group 1 is
    ''' the one-letter record type, groups 2 to 4 are fields 2 to 4, fields 5 to 8 are skipped, and
    ''' groups 5 and 6 are fields 9 and 10. A line with an empty field or too few fields doesn't
    ''' match and is passed over.
    ''' </summary>
    Private cluster_regex2 As New System.Text.RegularExpressions.Regex("^(\S)\t(\S+)\t(\S+)\t(\S+)\t\S+\t\S+\t\S+\t\S+\t(\S+)\t(\S+)")
    ''' <summary>
    ''' Filled from clusters.uc by RunWorkerCompleted. cluster_no and cluster_size are keyed by
    ''' centroid label from C records; members (a tab-prefixed list of member labels) and cent_size
    ''' are keyed by field 10 of H records; member_perc is keyed by member label.
    ''' </summary>
    Public clustering_results_cluster_no As New Hashtable
    Public clustering_results_cluster_size As New Hashtable
    Public clustering_results_members As New Hashtable
    Public clustering_results_cent_size As New Hashtable
    Public clustering_results_member_perc As New Hashtable
    ''' <summary>
    ''' Maps a centroid header line, with its "&gt;", to the sequence joined from all the lines that
    ''' follow it in centroids.fasta.
    ''' </summary>
    Public centroid_oneline_hash As New Hashtable
    ''' <summary>
    ''' Set in Form8_FormClosed; nothing in this form sets it back.
    ''' </summary>
    Public isclosing As Boolean = False
    ''' <summary>
    ''' Copy of Form14.autotrecs taken when Button1_Click starts a run, so DoWork works from the
    ''' value fixed at start.
    ''' </summary>
    Public autotrecs1 As Boolean = False
    ''' <summary>
    ''' Copied to Form14.queryclustered and Form14.dbclustered when an autotrecs run completes.
    ''' </summary>
    Public queryclustered1 As Boolean = False
    Public dbclustered1 As Boolean = False
    ''' <summary>
    ''' Clears the four file flags only; the path labels and clear icons keep their state.
    ''' </summary>
    Private Sub initialization()
        queryfile = False
        databasefile = False
        genbankexp = False
        annotationfile = False
    End Sub

    ''' <summary>
    ''' Mode 0 needs all three inputs, so the database and groups controls are shown, and each clear
    ''' icon reappears only for a file already chosen. All three images are set here so that only
    ''' the chosen button keeps its coloured picture.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        RadioButton1.BackgroundImage = My.Resources.bbigr
        RadioButton2.BackgroundImage = My.Resources.bbr_gr
        RadioButton3.BackgroundImage = My.Resources.simplot_gr
        Button5.Visible = True
        Label22.Visible = True
        Label23.Visible = True
        Button8.Visible = True
        If Label22.Text <> "-" Then PictureBox4.Visible = True
        If Label23.Text <> "-" Then PictureBox7.Visible = True
        Button6.Enabled = True
        Form1.themode = 0
    End Sub
    ''' <summary>
    ''' Same layout as RadioButton1_CheckedChanged; only the highlighted image and Form1.themode = 1
    ''' differ.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        RadioButton1.BackgroundImage = My.Resources.bbigr_gr
        RadioButton2.BackgroundImage = My.Resources.bbr
        RadioButton3.BackgroundImage = My.Resources.simplot_gr
        Button5.Visible = True
        Label22.Visible = True
        Label23.Visible = True
        Button8.Visible = True
        If Label22.Text <> "-" Then PictureBox4.Visible = True
        If Label23.Text <> "-" Then PictureBox7.Visible = True
        Button6.Enabled = True
        Form1.themode = 1
    End Sub
    ''' <summary>
    ''' Recombination needs only the query, so the database and groups pickers and their clear icons
    ''' are hidden. Form1.themode is left as it was.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        RadioButton3.BackgroundImage = My.Resources.simplot
        RadioButton1.BackgroundImage = My.Resources.bbigr_gr
        RadioButton2.BackgroundImage = My.Resources.bbr_gr
        Button5.Visible = False
        Label22.Visible = False
        Label23.Visible = False
        Button8.Visible = False
        PictureBox4.Visible = False
        PictureBox7.Visible = False
        Button6.Enabled = True
    End Sub
    ''' <summary>
    ''' Reuses Form1's query picker, and the path comes back through Form1.Label21. Only a value
    ''' other than "-" sets the flag, adds the tooltip and shows the clear icon.
    ''' </summary>
    Public Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button4.FlatAppearance.BorderColor = Color.FromArgb(1, 216, 216, 216)
        Form1.Button1_Click(Nothing, Nothing)
        Label21.Text = Form1.Label21.Text
        If Label21.Text <> "-" Then
            ToolTip1.SetToolTip(Label21, Label21.Text)
            queryfile = True
            PictureBox3.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Checks the chosen mode and files, loads them into Form1 and switches screens. Mode 0 refuses
    ''' to continue when any query or database ID lacks an entry in the IDs and groups file, while
    ''' mode 1 files such IDs under "Unknown". A missing file resets its label to "-" and returns
    ''' with this form still shown.
    ''' </summary>
    Public Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Form1.Button15.Enabled = False
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
            MsgBox("Please select a type of analysis.", MsgBoxStyle.Exclamation)
        Else
            Form1.Dispose()
            'SELECT MODE
            'BLAST
            If RadioButton1.Checked = True And queryfile = True And databasefile = True And genbankexp = True Then
                If My.Computer.FileSystem.FileExists(Label21.Text) = False Then
                    MsgBox("Query file does not exist.", MsgBoxStyle.OkOnly)
                    Label21.Text = "-"
                    Return
                End If
                If My.Computer.FileSystem.FileExists(Label22.Text) = False Then
                    MsgBox("Database file does not exist.", MsgBoxStyle.OkOnly)
                    Label22.Text = "-"
                    Return
                End If
                Form1.Text = "T-RECS - Blast Based Intergroup Recombination Analysis tool"
                Form2.mode = 0
                Form1.themode = 0
                Form1.queryfilename = Label21.Text
                Form1.databasefilename = Label22.Text
                Form1.idfilename = Label23.Text
                Form1.open_queryfile()
                Form1.open_databasefile()
                Form1.open_idfile()
                ' The first ID missing from the groups table stops the run before Me.Hide, so the
                ' user can pick another file.
                For Each Key As Object In Form1.Seqhash.Keys
                    If Form1.genbankexp_hash.ContainsKey(Key) = False Then
                        MsgBox("Query file: ID " & Key & " was not found in IDs and groups file", MsgBoxStyle.OkOnly)
                        Return
                    End If
                Next
                For Each Key As Object In Form1.dbhash.Keys
                    If Form1.genbankexp_hash.ContainsKey(Key) = False Then
                        MsgBox("Database file: ID " & Key & " was not found in IDs and groups file", MsgBoxStyle.OkOnly)
                        Return
                    End If
                Next
                Me.Hide()
                'BLAST BASED GENOTYPING
            ElseIf RadioButton2.Checked = True And queryfile = True And databasefile = True And genbankexp = True Then
                If My.Computer.FileSystem.FileExists(Label21.Text) = False Then
                    MsgBox("Query file does not exist.", MsgBoxStyle.OkOnly)
                    Label21.Text = "-"
                    Return
                End If
                Me.Hide()
                Form1.Text = "T-RECS - Blast Based Genotyping tool"
                Form2.mode = 1
                Form1.themode = 1
                Form1.queryfilename = Label21.Text
                Form1.databasefilename = Label22.Text
                Form1.idfilename = Label23.Text
                Form1.open_queryfile()
                Form1.open_databasefile()
                Form1.open_idfile()
                ' Query IDs absent from the groups table get the group "Unknown" instead of
                ' stopping the run.
                For Each Key As Object In Form1.Seqhash.Keys
                    If Form1.genbankexp_hash.ContainsKey(Key) = False Then
                        Form1.genbankexp_hash(Key) = "Unknown"
                    End If
                Next
                'RECOMBINATION
            ElseIf RadioButton3.Checked = True And queryfile = True Then
                If My.Computer.FileSystem.FileExists(Label21.Text) = False Then
                    MsgBox("Query file does not exist.", MsgBoxStyle.OkOnly)
                    Label21.Text = "-"
                    Return
                End If
                Form1.queryfilename = Label21.Text
                Form1.open_queryfile()
                If Form14.has_done_autotrecs = False Then Form7.Visible = True
                Me.Hide()
                Form1.Hide()
                Return

                'ONE OR MORE FILES ARE MISSING
            Else
                MsgBox("One or more important files for current analysis are not specified", MsgBoxStyle.OkOnly)
                Return
            End If
            ' Only modes 0 and 1 reach this point, and themode picks which control layout Form1
            ' gets.
            If Form1.themode = 0 Then
                form1_mode0()
            Else
                form1_mode1()
            End If
            ' Copying the labels keeps Form1's display in step with the files that were just
            ' opened.
            Form1.Label21.Text = Label21.Text
            Form1.Label22.Text = Label22.Text
            Form1.Label23.Text = Label23.Text
            ' Once autotrecs has run, Form1 is not shown here and Panel1 keeps its state.
            If Form14.has_done_autotrecs = False Then
                Form1.Show()
                Panel1.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closing this form deletes Form1's working files through deletefiles and returns to Form15;
    ''' isclosing records that the close happened.
    ''' </summary>
    Private Sub Form8_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        isclosing = True
        Form1.deletefiles()
        Form15.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on every mouse move over the form. The three tools are looked up as relative paths, so
    ''' they resolve against the current working directory. When all three are present it returns at
    ''' once. Otherwise it marks each tool it found on Form10 (label text, picker disabled, tick
    ''' shown) and places each tick just left of its label.
    ''' </summary>
    Private Sub Form8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim blastn As Boolean = False
        Dim muscle As Boolean = False
        Dim makeblastdb As Boolean = False
        If My.Computer.FileSystem.FileExists("muscle.exe") = True Then muscle = True
        If My.Computer.FileSystem.FileExists("blastn.exe") = True Then blastn = True
        If My.Computer.FileSystem.FileExists("makeblastdb.exe") = True Then makeblastdb = True
        If blastn = True And muscle = True And makeblastdb = True Then Return
        If muscle = True Then
            Form10.Label1.Text = "Muscle found"
            Form10.Button1.Enabled = False
            Form10.PictureBox7.Visible = True
        End If
        If blastn = True Then
            Form10.Label2.Text = "Blastn found"
            Form10.Button2.Enabled = False
            Form10.PictureBox1.Visible = True
        End If
        If makeblastdb = True Then
            Form10.Label6.Text = "Makeblastdb found"
            Form10.Button4.Enabled = False
            Form10.PictureBox2.Visible = True
        End If
        Dim copy_state As String = "0"
        If blastn = False Or muscle = False Or makeblastdb = False Then
            Form10.PictureBox7.Left = Form10.Label1.Left - Form10.PictureBox7.Width
            Form10.PictureBox1.Left = Form10.Label2.Left - Form10.PictureBox1.Width
            Form10.PictureBox2.Left = Form10.Label6.Left - Form10.PictureBox2.Width

            If copy_state = "2" Then MsgBox("blastn, makeblastdb, muscle or usearch missing. Application will now exit.", MsgBoxStyle.Critical)
            If copy_state = "0" Then
                ' The tools are looked for in the working directory, so they are copied there, from
                ' a setup folder there; without one there is nothing to copy.
                Dim autocopy_dir As String = Directory.GetCurrentDirectory()
                If My.Computer.FileSystem.FileExists(autocopy_dir & "\Setup\extra") = False Then Return
                'COPY SETUP FOLDER OVER SYSTEM FOLDER AND OVERWRITE
                My.Computer.FileSystem.CopyFile(autocopy_dir & "\Setup\extra", autocopy_dir & "\muscle.exe", True)
                My.Computer.FileSystem.CopyFile(autocopy_dir & "\Setup\extra", autocopy_dir & "\blastn.exe", True)
                My.Computer.FileSystem.CopyFile(autocopy_dir & "\Setup\extra", autocopy_dir & "\makeblastdb.exe", True)
                My.Computer.FileSystem.CopyFile(autocopy_dir & "\Setup\extra", autocopy_dir & "\usearch.exe", True)
                copy_state = "1"
            End If
            If copy_state <> "1" Then copy_state = "2"
        End If
    End Sub
    ''' <summary>
    ''' Mode 1 layout: hides the groups picker and Form2's CheckBox7, and moves the file pickers
    ''' down 13 pixels. The move is relative, so each call adds another 13. form1_mode0 resets the
    ''' same controls to fixed positions; for example, Button1 at 67 becomes 80 after one call here.
    ''' </summary>
    Private Sub form1_mode1()
        Form1.Button8.Visible = False
        Form1.Label23.Visible = False
        Form1.Label9.Visible = False
        Form1.TextBox9.Visible = False
        Form1.Button1.Top += 13
        Form1.Button2.Top += 13
        Form1.Label21.Top += 13
        Form1.Label22.Top += 13
        Form2.CheckBox7.Visible = False
    End Sub
    ''' <summary>
    ''' Mode 0 layout: shows the groups controls again and puts Label3 and TextBox3 on the rows of
    ''' Label6 and TextBox6. It then gives the pickers absolute tops, which undoes any shifts from
    ''' form1_mode1.
    ''' </summary>
    Private Sub form1_mode0()
        Form1.Label3.Top = Form1.Label6.Top
        Form1.TextBox3.Top = Form1.TextBox6.Top
        Form1.Label2.Visible = True
        Form1.TextBox2.Visible = True
        Form1.Button8.Visible = True
        Form1.Label23.Visible = True
        Form1.Label9.Visible = True
        Form1.TextBox9.Visible = True
        Form1.Button1.Top = 67
        Form1.Button2.Top = 99
        Form1.Label21.Top = 72
        Form1.Label22.Top = 104
    End Sub

    ''' <summary>
    ''' Same pattern as Button4_Click, for the database file, through Form1.Button2_Click and
    ''' Form1.Label22.
    ''' </summary>
    Public Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button5.FlatAppearance.BorderColor = Color.FromArgb(1, 216, 216, 216)
        Form1.Button2_Click(Nothing, Nothing)
        Label22.Text = Form1.Label22.Text
        If Label22.Text <> "-" Then
            ToolTip1.SetToolTip(Label22, Label22.Text)
            databasefile = True
            PictureBox4.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' In mode 0 the groups file is handled by Form4, so this handler does not set genbankexp. In
    ''' mode 1 it goes through Form1's picker and sets the flag when a path comes back. With
    ''' RadioButton3 checked neither branch runs, and the button is hidden then.
    ''' </summary>
    Public Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If RadioButton1.Checked = True Then
            Button8.FlatAppearance.BorderColor = Color.FromArgb(1, 216, 216, 216)
            Form4.Visible = True
        End If
        If RadioButton2.Checked = True Then
            Form1.Button8_Click(Nothing, Nothing)
            Label23.Text = Form1.Label23.Text
            If Label23.Text <> "-" Then
                ToolTip1.SetToolTip(Label23, Label23.Text)
                genbankexp = True
                PictureBox7.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets both this form's label and Form1's, since Button4_Click reads Form1.Label21 back and
    ''' Button7_Click copies these labels over to Form1.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PictureBox3.Visible = False
        Label21.Text = "-"
        Form1.Label21.Text = "-"
        queryfile = False
    End Sub
    ''' <summary>
    ''' Same as PictureBox3_Click, for the database file.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        PictureBox4.Visible = False
        Label22.Text = "-"
        Form1.Label22.Text = "-"
        databasefile = False
    End Sub
    ''' <summary>
    ''' Same as PictureBox3_Click, for the groups file.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        PictureBox7.Visible = False
        Label23.Text = "-"
        Form1.Label23.Text = "-"
        genbankexp = False
    End Sub
    ''' <summary>
    ''' PictureBox9 and PictureBox10 hold the hover and normal images shared by all the clear icons
    ''' and the panel's close icon.
    ''' </summary>
    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.Image = PictureBox10.Image
    End Sub
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        PictureBox3.Image = PictureBox9.Image
    End Sub
    Private Sub PictureBox4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.Image = PictureBox10.Image
    End Sub
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        PictureBox4.Image = PictureBox9.Image
    End Sub
    Private Sub PictureBox7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.Image = PictureBox10.Image
    End Sub
    Private Sub PictureBox7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseMove
        PictureBox7.Image = PictureBox9.Image
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' On leave, the checked button keeps its coloured image and the others go grey.
    ''' </summary>
    Private Sub RadioButton2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.MouseLeave
        If RadioButton2.Checked = False Then RadioButton2.BackgroundImage = My.Resources.bbr_gr
    End Sub
    Private Sub RadioButton2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButton2.MouseMove
        RadioButton2.BackgroundImage = My.Resources.bbr
    End Sub
    Private Sub RadioButton1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.MouseLeave
        If RadioButton1.Checked = False Then RadioButton1.BackgroundImage = My.Resources.bbigr_gr
    End Sub
    Private Sub RadioButton1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButton1.MouseMove
        RadioButton1.BackgroundImage = My.Resources.bbigr
    End Sub
    Private Sub RadioButton3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.MouseLeave
        If RadioButton3.Checked = False Then RadioButton3.BackgroundImage = My.Resources.simplot_gr
    End Sub
    Private Sub RadioButton3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButton3.MouseMove
        RadioButton3.BackgroundImage = My.Resources.simplot
    End Sub
    Private Sub Button7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.MouseLeave
        Button7.BackgroundImage = My.Resources.ok_gr
    End Sub
    Private Sub Button7_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseMove
        Button7.BackgroundImage = My.Resources.ok
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
    End Sub
    ''' <summary>
    ''' Label2 works as a hint line: hover handlers write a description and leave handlers blank it.
    ''' </summary>
    Private Sub Button4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.MouseLeave
        Button4.ForeColor = Color.FromArgb(1, 66, 66, 66)
        Label2.Text = ""
    End Sub
    Private Sub Button4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseMove
        Button4.ForeColor = Color.FromArgb(1, 196, 94, 84)
        Label2.Text = ("The file that contains the Query sequence(s) in fasta format")
    End Sub
    Private Sub Button5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.MouseLeave
        Button5.ForeColor = Color.FromArgb(1, 66, 66, 66)
        Label2.Text = ""
    End Sub
    Private Sub Button5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseMove
        Button5.ForeColor = Color.FromArgb(1, 196, 94, 84)
        Label2.Text = ("The file that contains the Database sequence(s) in fasta format")
    End Sub
    Private Sub Button6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.MouseLeave
        Button6.ForeColor = Color.FromArgb(1, 66, 66, 66)
    End Sub
    Private Sub Button6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseMove
        Button6.ForeColor = Color.FromArgb(1, 196, 94, 84)
    End Sub
    Private Sub Button8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.MouseLeave
        Button8.ForeColor = Color.FromArgb(1, 66, 66, 66)
        Label2.Text = ""
    End Sub
    Private Sub Button8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button8.MouseMove
        Button8.ForeColor = Color.FromArgb(1, 196, 94, 84)
        ' The wording differs because mode 0's groups file covers both query and database
        ' sequences, while in mode 1 unlisted query IDs fall back to "Unknown".
        If RadioButton2.Checked = True Then Label2.Text = ("Tab delimited file containing the evolutionary groups of each sequence in the DATABASE file")
        If RadioButton1.Checked = True Then Label2.Text = ("Tab delimited file containing the evolutionary groups of each sequence in the DATABASE and the QUERY file")
    End Sub
    ''' <summary>
    ''' Loads a tab-delimited annotation file into Form2.DataGridView1, one row per line. The grid
    ''' is hidden while it fills. A cancelled dialog just shows the grid again with its old rows,
    ''' while a chosen file clears it first.
    ''' </summary>
    Public Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Button6.FlatAppearance.BorderColor = Color.FromArgb(1, 216, 216, 216)
        OpenFileDialog1.Filter = "Annotation-Files (*.txt)|*.txt"
        OpenFileDialog1.FileName = ""
        Dim choosenFile As String
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Form2.DataGridView1.Visible = False
            choosenFile = OpenFileDialog1.FileName
            Form2.DataGridView1.Rows.Clear()
        Else
            Form2.DataGridView1.Visible = True
            Return
        End If
        'Csv parser
        Dim csvParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(choosenFile)
        csvParser.Delimiters = New String() {vbTab}
        While Not csvParser.EndOfData
            ' ReadFields throws on a malformed line, and Rows.Add throws when a line has more
            ' values than the grid has columns. Either way the partial load is discarded and the
            ' grid is shown empty.
            Try
                Dim data As String() = csvParser.ReadFields()
                Form2.DataGridView1.Rows.Add(data)
            Catch
                MsgBox("File is not supproted", MsgBoxStyle.Critical)
                csvParser.Close()
                Form2.DataGridView1.Rows.Clear()
                Form2.DataGridView1.Visible = True
                Return
            End Try
        End While
        csvParser.Close()
        ' Label1 shows the loaded path, and its tooltip holds the full text.
        Label1.Text = choosenFile
        If Label1.Text <> "-" Then
            ToolTip1.SetToolTip(Label1, Label1.Text)
            PictureBox8.Visible = False
        End If
        Form2.DataGridView1.Visible = True
    End Sub
    ''' <summary>
    ''' Drops the loaded annotations from Form2's grid and sets Label1 back to "-".
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Form2.DataGridView1.Rows.Clear()
        Label1.Text = "-"
        PictureBox8.Visible = False
    End Sub
    Private Sub PictureBox8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.Image = PictureBox10.Image
    End Sub
    Private Sub PictureBox8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseMove
        PictureBox8.Image = PictureBox9.Image
    End Sub
    ''' <summary>
    ''' Opens Form12 with its label reset to "-"; the hover hint below describes it as the fasta
    ''' editor.
    ''' </summary>
    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Form12.Label1.Text = "-"
        Form12.Visible = True
    End Sub
    Private Sub PictureBox11_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseLeave
        PictureBox11.Image = My.Resources.editor
        Label2.Text = ""
    End Sub
    Private Sub PictureBox11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseMove
        PictureBox11.Image = My.Resources.editor_mo
        Label2.Text = ("Edit a fasta sequence file. Filters the sequences so that each one of them appear in one line and removes invalid characters.")
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and makes one usearch -cluster_fast call. Its outputs,
    ''' centroids.fasta and clusters.uc, are relative names, so they land in the working directory
    ''' where RunWorkerCompleted looks for them. With Label21 set to C:\q.fa and a cutoff of 0.9,
    ''' the arguments are -cluster_fast "C:\q.fa" -id 0.9 -centroids centroids.fasta -uc
    ''' clusters.uc; the quotes keep a path with spaces in one piece.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The cutoff went through a culture-dependent number-to-string conversion, so a comma form
        ' such as 0,9 is turned into the 0.9 the command line needs.
        clustcutoff = clustcutoff.Replace(",", ".")
        Dim Process1 As New Process()
        Dim startInfo As New ProcessStartInfo
        startInfo.FileName = "usearch"
        If autotrecs1 = False Then
            startInfo.Arguments = ("-cluster_fast """ & Label21.Text & """ -id " & clustcutoff & " -centroids centroids.fasta -uc clusters.uc")
        Else
            ' In autotrecs mode the first run clusters the query file and the next one clusters
            ' the database file. The two flags also choose RunWorkerCompleted's output name
            ' (query_centroids_oneline or db_centroids_oneline).
            If queryclustered1 = False Then
                startInfo.Arguments = ("-cluster_fast """ & Label21.Text & """ -id " & clustcutoff & " -centroids centroids.fasta -uc clusters.uc")
                queryclustered1 = True
            Else
                startInfo.Arguments = ("-cluster_fast """ & Label22.Text & """ -id " & clustcutoff & " -centroids centroids.fasta -uc clusters.uc")
                dbclustered1 = True
            End If
        End If
        ' Redirecting the streams requires UseShellExecute False; CreateNoWindow keeps a console
        ' from appearing.
        startInfo.UseShellExecute = False
        startInfo.CreateNoWindow = True
        startInfo.RedirectStandardOutput = True
        startInfo.RedirectStandardError = True
        Process1.StartInfo = startInfo
        Process1.Start()
        Dim myOutput As System.IO.StreamReader
        Dim myError As System.IO.StreamReader

        myOutput = Process1.StandardOutput
        myError = Process1.StandardError
        ' ReadToEnd blocks until usearch closes its error stream, so the worker stays busy for the
        ' whole run and TextBox2 gets the tool's messages in one piece afterwards. Button1_Click
        ' turns off CheckForIllegalCrossThreadCalls, so this write from the worker thread raises
        ' no exception.
        TextBox2.Text = myError.ReadToEnd
        myOutput.Close()
        myError.Close()
        Process1.Close()

    End Sub
    ''' <summary>
    ''' Starts a clustering run on the query file. The query and groups files are opened while
    ''' themode is 1, and the old value is put back after the worker starts. Every query ID must
    ''' appear in the groups table, and the cutoff must be a whole percent: "90" passes and becomes
    ''' 0.9, while "90.5" and "9,0" are refused.
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim defthemode As Integer = Form1.themode
        Form1.themode = 1   'BASED ON CLUSTERING WITHIN THE EVOLUTIONARY GROUP
        If queryfile = True Then
            If My.Computer.FileSystem.FileExists(Label21.Text) = True Then
                Form1.queryfilename = Label21.Text
                Form1.open_queryfile()
                Form1.idfilename = Label23.Text
                Form1.open_idfile()
                For Each Key As Object In Form1.Seqhash.Keys
                    If Form1.genbankexp_hash.ContainsKey(Key) = False Then
                        MsgBox("Query file: ID " & Key & " was not found in IDs and groups file", MsgBoxStyle.OkOnly)
                        Return
                    End If
                Next
            Else
                MsgBox("Query file does not exist.", MsgBoxStyle.Critical)
                Label21.Text = "-"
                Return
            End If
        Else
            MsgBox("One or more important files are not specified", MsgBoxStyle.OkOnly)
            Return
        End If
        TextBox2.Visible = True
        clustering_ok = True
        TextBox2.Clear()
        ' Both separators are rejected before IsNumeric is called, since IsNumeric would accept a
        ' decimal value.
        If TextBox1.Text.Contains(",") Or TextBox1.Text.Contains(".") Then
            MsgBox("The % Clustering Cutoff Value should be an Integer", MsgBoxStyle.OkOnly)
        Else
            If IsNumeric(TextBox1.Text) = False Then
                MsgBox("The % Clustering Cutoff Value should be an Integer", MsgBoxStyle.OkOnly)
            Else
                ' Old outputs are deleted first, so a centroids.fasta left by an earlier run can't
                ' be taken for this run's result when RunWorkerCompleted tests for it.
                Dim deletefilename As String = Directory.GetCurrentDirectory() & "\clusters.uc"
                If My.Computer.FileSystem.FileExists(deletefilename) Then
                    My.Computer.FileSystem.DeleteFile(deletefilename)
                End If
                deletefilename = Directory.GetCurrentDirectory() & "\centroids.fasta"
                If My.Computer.FileSystem.FileExists(deletefilename) Then
                    My.Computer.FileSystem.DeleteFile(deletefilename)
                End If
                deletefilename = Directory.GetCurrentDirectory() & "\centroids_oneline"
                If My.Computer.FileSystem.FileExists(deletefilename) Then
                    My.Computer.FileSystem.DeleteFile(deletefilename)
                End If
                autotrecs1 = Form14.autotrecs
                CheckForIllegalCrossThreadCalls = False
                ' / yields a Double, so 90 becomes 0.9, and storing it in the String field
                ' converts it using the current culture.
                clustcutoff = CInt(TextBox1.Text) / 100
                ' RunWorkerAsync returns at once, and the rest happens in DoWork and
                ' RunWorkerCompleted. Calling it again while a run is still busy throws
                ' InvalidOperationException.
                BackgroundWorker1.RunWorkerAsync()
                Form1.themode = defthemode
            End If

        End If

    End Sub


    ''' <summary>
    ''' Runs on the UI thread after DoWork. It rebuilds the result tables from scratch, rewrites the
    ''' centroids with each sequence on one line, and then parses clusters.uc. C records give each
    ''' centroid's number and size plus a ListBox1 entry "label&lt;TAB&gt;group", and H records
    ''' attach members to their centroid.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        clustering_results_cluster_no.Clear()
        clustering_results_cluster_size.Clear()
        clustering_results_members.Clear()
        clustering_results_cent_size.Clear()
        clustering_results_member_perc.Clear()
        centroid_oneline_hash.Clear()
        centroid_oneline_hash.Clear()

        Dim centroid_result_addr = Directory.GetCurrentDirectory() & "\centroids.fasta"
        If My.Computer.FileSystem.FileExists(centroid_result_addr) = False Then
            MsgBox("Centroids file was not found. Please check the query file and the clustering cutoff value.", MsgBoxStyle.Critical)
            clustering_ok = False
        Else
            Dim sr As New StreamReader(centroid_result_addr)
            Dim tmp_line As String = Nothing
            Dim tmp_centroidname As String = Nothing
            ' Lines are folded under the last header seen. A line equal to Nothing ends the loop,
            ' and in VB an empty string compares equal to Nothing, so a blank line stops reading
            ' just as end of file does. A sequence line before any header has a Nothing key, which
            ' Hashtable rejects, so it lands in the Catch.
            Try
                Do
                    tmp_line = sr.ReadLine
                    If tmp_line <> Nothing Then
                        If tmp_line.Contains(">") Then
                            tmp_centroidname = tmp_line
                        Else
                            ' &= on a missing key starts from Nothing, which VB treats as an empty
                            ' string, so the first line becomes the whole value.
                            centroid_oneline_hash(tmp_centroidname) &= tmp_line.Replace(vbCrLf, "")
                        End If
                    Else
                        Exit Do
                    End If
                Loop
            Catch ex As Exception
                MsgBox("Something went wrong. Please check the query file and the clustering cutoff value.", MsgBoxStyle.Critical)
                clustering_ok = False
                centroid_result_addr = Nothing
            End Try
            sr.Close()

            'READ COMPLETE
            Dim oneline_file As String = Nothing
            oneline_file = Directory.GetCurrentDirectory() & "\centroids_oneline"
            ' query_centroids_oneline is used when only the query pass is done, and
            ' db_centroids_oneline once both passes are done.
            If Form14.autotrecs = True Then
                If queryclustered1 = True And dbclustered1 = False Then oneline_file = Directory.GetCurrentDirectory() & "\query_centroids_oneline"
                If queryclustered1 = True And dbclustered1 = True Then oneline_file = Directory.GetCurrentDirectory() & "\db_centroids_oneline"
            End If
            ' Overwrites the file in ASCII. Each entry writes the header and the sequence on two
            ' lines, in Hashtable enumeration order rather than the order of centroids.fasta.
            Dim sw As New IO.StreamWriter(oneline_file, False, System.Text.Encoding.ASCII)
            For Each Key As Object In centroid_oneline_hash.Keys
                ' Strips uppercase IUPAC ambiguity letters and gap dashes. The pattern is
                ' case-sensitive, so lowercase letters stay.
                Dim out_sequence As String = System.Text.RegularExpressions.Regex.Replace(CStr(centroid_oneline_hash(Key)), "[RYKMSWBDHVNX-]", "")
                sw.WriteLine(Key & vbCrLf & out_sequence)
            Next
            sw.Close()

            If clustering_ok = True And Form14.autotrecs = False Then MsgBox("Clustering process has been completed.", MsgBoxStyle.Information)
            Form13.ListBox1.Items.Clear()
            Form13.ListBox2.Items.Clear()
            Dim sr2 As New StreamReader(Directory.GetCurrentDirectory() & "\clusters.uc")
            Dim tmp_line2 As String = Nothing
            Do
                tmp_line2 = sr2.ReadLine
                If tmp_line2 <> Nothing Then
                    ' A C record with tab-separated fields C 0 5 * * * * * seqA * sets
                    ' cluster_no(seqA)=0 and cluster_size(seqA)=5, and lists "seqA<TAB>group of
                    ' seqA". An H record H 0 300 98.7 + 0 0 300M seqB seqA appends "<TAB>seqB" to
                    ' members(seqA), sets cent_size(seqA)=300 and sets member_perc(seqB)=98.7.
                    Dim ucmatch As Text.RegularExpressions.Match = cluster_regex2.Match(tmp_line2)
                    If ucmatch.Success Then
                        If ucmatch.Groups(1).ToString = "C" Then
                            Dim tmp_cluster_number As String = ucmatch.Groups(2).ToString
                            Dim tmp_cluster_size As String = ucmatch.Groups(3).ToString
                            Dim tmp_cluster_centroid As String = ucmatch.Groups(5).ToString
                            clustering_results_cluster_no(tmp_cluster_centroid) = tmp_cluster_number
                            clustering_results_cluster_size(tmp_cluster_centroid) = tmp_cluster_size
                            Form13.ListBox1.Items.Add(tmp_cluster_centroid & vbTab & Form1.genbankexp_hash(tmp_cluster_centroid))
                        End If
                        If ucmatch.Groups(1).ToString = "H" Then 'MEMBERS
                            Dim tmp_member_centroid_size As String = ucmatch.Groups(3).ToString
                            Dim tmp_member_percent As String = ucmatch.Groups(4).ToString
                            Dim tmp_member_centroid_id As String = ucmatch.Groups(6).ToString
                            Dim tmp_member_seqid As String = ucmatch.Groups(5).ToString
                            ' Members accumulate as a tab-prefixed list; seqB then seqC gives
                            ' "<TAB>seqB<TAB>seqC".
                            clustering_results_members(tmp_member_centroid_id) &= vbTab & tmp_member_seqid
                            clustering_results_cent_size(tmp_member_centroid_id) = tmp_member_centroid_size
                            clustering_results_member_perc(tmp_member_seqid) = tmp_member_percent
                        End If
                    End If
                Else
                    Exit Do
                End If
            Loop
            sr2.Close()
            'READ COMPLETE

            Form13.Panel3.Height = Form13.Label7.Bottom + 2

            ' In autotrecs mode the results go to Form14. The group check, the completion message
            ' ("Clustering process has been completed.") and the centroid count are skipped.
            If Form14.autotrecs = True Then
                ' The pass flags are copied before clustering_finished is called, so Form14 sees
                ' which pass just ended.
                Form14.queryclustered = queryclustered1
                Form14.dbclustered = dbclustered1
                Form14.clustering_finished()
            Else
                check_for_invalid_clusters()
                ' Compares the centroid count with all loaded query sequences; for example, 12
                ' centroids from 40 sequences shows "Centroids (12/40)".
                Form13.Label2.Text = "Centroids (" & Form13.ListBox1.Items.Count & "/" & Form1.Seqhash.Keys.Count & ")"
            End If
        End If
    End Sub
    ''' <summary>
    ''' For each centroid in ListBox1, compares the group of every ListBox2 entry with the
    ''' centroid's group, and lists the centroid in ListBox3 on a mismatch; the Contains test keeps
    ''' each centroid to one entry. Items are read by setting SelectedIndex and taking SelectedItem,
    ''' so the selection moves through both lists. It then shows Form13, with Panel1 and a warning
    ''' if any centroid was listed.
    ''' </summary>
    Private Sub check_for_invalid_clusters()
        Form13.ListBox3.Items.Clear()
        Dim cluster_centroid As String = Nothing
        Dim member_label As String = Nothing
        Dim invalidExists As Boolean = False
        For i = 0 To Form13.ListBox1.Items.Count - 1
            Form13.ListBox1.SelectedIndex = i
            ' Items are "label<TAB>group", so everything before the first tab is the label. Items
            ' are only ever added with a tab, by RunWorkerCompleted for each C record.
            cluster_centroid = Form13.ListBox1.SelectedItem.ToString.Substring(0, Form13.ListBox1.SelectedItem.ToString.IndexOf(vbTab))
            For j = 0 To Form13.ListBox2.Items.Count - 1
                Form13.ListBox2.SelectedIndex = j
                ' ListBox2 entries must hold a tab as well; without one, IndexOf returns -1 and
                ' Substring throws.
                member_label = Form13.ListBox2.SelectedItem.ToString.Substring(0, Form13.ListBox2.SelectedItem.ToString.IndexOf(vbTab))
                If Form1.genbankexp_hash(member_label) <> Form1.genbankexp_hash(cluster_centroid) And Form13.ListBox3.Items.Contains(cluster_centroid & vbTab & Form1.genbankexp_hash(cluster_centroid)) = False Then
                    invalidExists = True
                    Form13.ListBox3.Items.Add(cluster_centroid & vbTab & Form1.genbankexp_hash(cluster_centroid))
                End If
            Next
        Next
        Form13.Chart1.ChartAreas(0).AxisY.Title = "% Identity of cluster member with the cluster centroid"
        Form13.Chart1.ChartAreas(0).AxisX.Title = "Cluster members"
        Form13.Visible = True
        If invalidExists = True Then
            Form13.Panel1.Visible = True
            MsgBox("T-RECS detected clusters that contain sequences from different evolutionary groups.", MsgBoxStyle.OkOnly)
        Else
            Form13.Panel1.Visible = False
        End If
        ' When clusters.uc has no C records, ListBox1 is empty and no centroid is selected.
        If Form13.ListBox1.Items.Count > 0 Then Form13.ListBox1.SelectedIndex = 0
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Closes the clustering panel and resets to "-" any label whose file no longer exists; the
    ''' file flags are left as they are.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Panel1.Visible = False
        If My.Computer.FileSystem.FileExists(Label21.Text) = False Then Label21.Text = "-"
        If My.Computer.FileSystem.FileExists(Label22.Text) = False Then Label22.Text = "-"
    End Sub
    Private Sub PictureBox2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        PictureBox2.Image = PictureBox9.Image
    End Sub
    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = PictureBox10.Image
    End Sub
    ''' <summary>
    ''' Opens the clustering panel over the file pickers, spanning from Button8's left edge to
    ''' PictureBox3's right and from Button4's top to Button8's bottom. The close icon, cutoff
    ''' label, cutoff box and start button are stacked in one column. Only queryfile is tested here.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If queryfile = True Then
            PictureBox2.Image = PictureBox10.Image
            PictureBox2.Size = PictureBox3.Size
            Panel1.Left = Button8.Left
            Panel1.Width = PictureBox3.Right - Panel1.Left
            Panel1.Top = Button4.Top
            Panel1.Height = Button8.Bottom - Panel1.Top
            PictureBox2.Top = 2
            PictureBox2.Left = 2
            Label3.Top = PictureBox2.Bottom + 5
            TextBox1.Top = Label3.Bottom + 2
            Button1.Top = TextBox1.Bottom + 2
            Label3.Left = 2
            Button1.Left = 2
            TextBox1.Left = 2
            TextBox1.Width = Label3.Width
            Button1.Width = TextBox1.Width
            TextBox2.Visible = False
            Panel1.Visible = True
        Else
            MsgBox("Please specify the Query and Evolutionary Groups files before using this tool.", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub PictureBox5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        PictureBox5.Image = My.Resources.Sequenceclustering_ORANGE
        Label2.Text = "Cluster the query sequences file depending on a predifined cutoff."
    End Sub
    Private Sub PictureBox5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.Image = My.Resources.Sequenceclustering_GREY
        Label2.Text = ""
    End Sub


    ''' <summary>
    ''' Hides this form rather than closing it, so Form8_FormClosed and its file deletion don't run.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Visible = False
        Form15.Visible = True
    End Sub

    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Form8_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter

    End Sub
End Class
