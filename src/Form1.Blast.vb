Option Compare Text

Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'SEQUENCES (ID -> SEQUENCE) OF THE QUERY AND OF THE DATABASE FILE
    Public Seqhash As New Hashtable
    Public dbhash As New Hashtable
    'ID -> EVOLUTIONARY GROUP, READ FROM THE EVOLUTIONARY GROUPS FILE
    Public genbankexp_hash As New Hashtable
    Private genbankexp_hash_queries As New Hashtable
    Private genbankexp_hash_db As New Hashtable
    Private genbankexp_hash_uniq_query_evol_groups As New Hashtable
    Public genbankexp_hash_uniq_query_evol_groups1 As New Hashtable
    Private resulthash As New Hashtable
    Private finalhash As New Hashtable
    Private progress_hash As New Hashtable
    'MAJOR DONORS: ACCEPTOR -> DONOR, AND ACCEPTOR -> THE TAB SEPARATED POSITIONS
    Public acceptor_mdonor_hash As New Hashtable
    Public acceptor_mdonor_ft_hash As New Hashtable
    Public major_donor_hash As New Hashtable
    Private from_to_major_donor_hash As New Hashtable

    Public queryfilename As String
    Public databasefilename As String
    Public idfilename As String
    Private finalresultsfile As String

    '0 = INTERGROUP RECOMBINATION ANALYSIS, 1 = GENOTYPING (NO FILTER)
    Public themode As Integer
    Private percentage As Integer
    Public window As Integer
    Public wstep As Integer
    'BLASTN OPTIONS, KEPT AS THE TEXT THAT GOES ON THE COMMAND LINE
    Public evalue As String
    Public gap_open As String
    Public gap_extend As String
    Public penalty As String
    Public reward As String
    Public word_size As String
    Private max_target_seqs As Integer

    Private busy As Boolean
    Private canceled As Boolean
    Private createhash As Boolean
    Private proceed As Boolean
    Private somethingfoundat As Integer = (-1)
    Private datagridviewcolumn As Integer

    Private proc As System.Diagnostics.Process
    Private timestart As Date
    Private timeend As Date
    Private hours As Integer
    Private minutes As Integer
    Private seconds As Integer

    'results1 IS BLASTN -outfmt "6 qseqid sseqid evalue qstart qend sstart send bitscore qlen slen pident ppos", WHERE qseqid IS ACC---START-->END
    'QUERY ACCESSION AND SUBJECT OF A results1 LINE
    Private self_detect_regex As New Regex("^(\S+)---\S+-->\S+\t(\S+)")
    'A results2 ROW WITH THE SPACES REMOVED: ACCESSION, WINDOW START, WINDOW END, SUBJECT, E-VALUE, QSTART, QEND, PPOS (TWO DECIMALS)
    Private results2_regex As New Regex("^(\S+)---(\S+)-->(\S+)\t(\S+)\t(\S+)\t(\S+)\t(\S+)\t\S+\t\S+\t\S+\t\S+\t\S+\t\S+\t(\S+)")
    'ACCESSION, THE ---START-->END PART WITH ITS TAB, SUBJECT, AND THE REST OF THE ROW FROM ITS TAB
    Private final_results_regex As New Regex("^(\S+)(---\S+-->\S+\t)(\S+)(\t.+)")
    'A SAVED RESULTS ROW: QUERY ACCESSION, SUBJECT, E-VALUE
    Private fresults_regex As New Regex("^\S+\t(\S+)---\S+-->\S+\t\S+\t(\S+)\t(\S+)")
    'EVOLUTIONARY GROUPS FILE: ID TAB GROUP
    Private genbankexp_regex As New Regex("^(\S+)\t(\S+)")
    'A LINE WITH MORE THAN ONE TAB
    Private genbankexp_regex1 As New Regex("\t\S*\t")

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Picks the query file (Form8 calls it and reads Label21 back). A cancelled dialog leaves the
    ''' file and the label as they were ("-" until a file is chosen).
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button1.Click
        OpenFileDialog1.Title = "Query file"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            queryfilename = OpenFileDialog1.FileName
            open_queryfile()
            Label21.Text = queryfilename
        End If
    End Sub

    ''' <summary>
    ''' Picks the database file (Form8 calls it and reads Label22 back), as Button1_Click does for
    ''' the query file.
    ''' </summary>
    Public Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button2.Click
        OpenFileDialog1.Title = "Database file"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            databasefilename = OpenFileDialog1.FileName
            open_databasefile()
            Label22.Text = databasefilename
        End If
    End Sub

    ''' <summary>
    ''' Reads queryfilename into Seqhash.
    ''' </summary>
    Public Sub open_queryfile()
        read_fasta(queryfilename, Seqhash)
    End Sub

    ''' <summary>
    ''' Reads databasefilename into dbhash.
    ''' </summary>
    Public Sub open_databasefile()
        read_fasta(databasefilename, dbhash)
    End Sub

    ''' <summary>
    ''' Sequence Tool: the from/to boxes are open only while "Show sequence from position:" is
    ''' chosen; Button7_Click tells the whole sequence from a part by TextBox11.Enabled.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RadioButton2.CheckedChanged
        TextBox11.Enabled = RadioButton2.Checked
        TextBox12.Enabled = RadioButton2.Checked
    End Sub

    ''' <summary>
    ''' A FASTA file into ID -> sequence, after emptying the table. The ID is the header up to the
    ''' first space, and the lines of a sequence are joined into one.
    ''' </summary>
    Private Sub read_fasta(ByVal fastafile As String, ByVal seqtable As Hashtable)
        seqtable.Clear()
        Dim header_regex As New Regex("^>(\S+)")
        Dim afile As New StreamReader(fastafile)
        Dim anostring As String
        Dim id As String = Nothing
        Do
            anostring = afile.ReadLine()
            ' Is Nothing and not = Nothing, so a blank line between records does not end the read.
            If anostring Is Nothing Then Exit Do
            Dim matchheader = header_regex.Match(anostring)
            If matchheader.Success Then
                id = matchheader.Groups(1).ToString
                seqtable(id) = ""
            ElseIf id <> Nothing Then
                seqtable(id) = seqtable(id) & anostring.Trim
            End If
        Loop
        afile.Close()
    End Sub

    ''' <summary>
    ''' Starts the blast (also through Panel3_Click). Every query is cut into windows of the
    ''' Window size, one every Step, written to query_formated.fasta as ACC---START-->END: START is
    ''' the 0-based offset of the window in the query and END = START + window, the positions that
    ''' the results window draws. A last stretch shorter than a window is left out. The database
    ''' file becomes the blast database "data", and blastn runs in BackgroundWorker1.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button9.Click
        window = TextBox1.Text
        wstep = TextBox2.Text
        evalue = TextBox3.Text
        gap_open = TextBox4.Text
        gap_extend = TextBox5.Text
        penalty = TextBox6.Text
        reward = TextBox7.Text
        word_size = TextBox8.Text
        percentage = CInt(CDbl(TextBox9.Text))
        ' Every database sequence may be listed for each window, so that the best hit of the
        ' query's own group is there to compare with.
        max_target_seqs = dbhash.Keys.Count

        Dim ofile As New StreamWriter("query_formated.fasta", False, System.Text.Encoding.ASCII)
        For Each key In Seqhash.Keys
            Dim sequence As String = Seqhash(key)
            Dim start As Integer = 0
            While start + window <= sequence.Length
                ofile.WriteLine(">" & key & "---" & start & "-->" & (start + window))
                ofile.WriteLine(sequence.Substring(start, window))
                start = start + wstep
            End While
        Next
        ofile.Close()

        RunCommandCom("makeblastdb -dbtype nucl -in " & Chr(34) & databasefilename & Chr(34) & " -out data", "", False, True)

        ' fill_datagrid only adds rows, so the rows of an earlier run go first.
        DataGridView1.Rows.Clear()
        canceled = False
        TextBox14.Text = ""
        createhash = True
        progress_hash.Clear()
        Label34.Text = "Blast In Progress"
        Panel4.Visible = True
        timestart = Now
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs a whole command line (Form2's similarity plot and smart filter, Form7) through the
    ''' command interpreter, which handles its quotes and its ">" redirection: cmd.exe on Windows,
    ''' /bin/sh here. It returns when the command has ended, whatever wait says, since every caller
    ''' reads the files the command writes right after.
    ''' </summary>
    Public Sub RunCommandCom(ByVal command As String, ByVal arguments As String, ByVal permanent As Boolean, ByVal wait As Boolean)
        Dim p As New Process()
        Dim pi As New ProcessStartInfo()
        ' The line goes to sh -c inside single quotes, where a quote of its own is written '\''.
        pi.FileName = "/bin/sh"
        pi.Arguments = "-c '" & (command & " " & arguments).Replace("'", "'\''") & "'"
        pi.UseShellExecute = False
        pi.CreateNoWindow = True
        p.StartInfo = pi
        p.Start()
        p.WaitForExit()
        p.Close()
    End Sub

    ''' <summary>
    ''' Genotyping (themode 1): writes final_results with the header and columns of format_results,
    ''' one row per window with its best hit (blastn lists the hits of a window from the best
    ''' down), without the group filter.
    ''' </summary>
    Private Sub format_results_no_filter()
        Dim ifr As New StreamReader("results1")
        Dim ofr As New StreamWriter("final_results", False, System.Text.Encoding.ASCII)
        ofr.WriteLine("Q-ORGANISM" & vbTab & "Q-ACCESSION" & vbTab & "S-ORGANISM" & vbTab & "S-ACCESSION" & vbTab & "E-VALUE" _
                    & vbTab & "Q-START" & vbTab & "Q-END" & vbTab & "S-START" & vbTab & "S-END" & vbTab & "BITSCORE" _
                    & vbTab & "Q-LENGTH" & vbTab & "S-LENGTH" & vbTab & "PIDENT" & vbTab & "PPOS" & vbTab & "S-ORGANISM" _
                    & vbTab & "S-ACCESSION" & vbTab & "E-VALUE" & vbTab & "Q-START" & vbTab & "Q-END" & vbTab & "S-START" & vbTab & "S-END" & vbTab & "BITSCORE" _
                    & vbTab & "Q-LENGTH" & vbTab & "S-LENGTH" & vbTab & "PIDENT" & vbTab & "PPOS")
        Dim anostring As String
        Dim lastwindow As String = Nothing
        Do
            anostring = ifr.ReadLine()
            If anostring Is Nothing Then Exit Do
            Dim matchanostring = final_results_regex.Match(anostring.Replace(" ", ""))
            If matchanostring.Success Then
                Dim query As String = matchanostring.Groups(1).ToString
                Dim subject As String = matchanostring.Groups(3).ToString
                If query & matchanostring.Groups(2).ToString <> lastwindow Then
                    lastwindow = query & matchanostring.Groups(2).ToString
                    ofr.WriteLine(genbankexp_hash(query) & vbTab & query & matchanostring.Groups(2).ToString & genbankexp_hash(subject) & vbTab & subject & matchanostring.Groups(4).ToString)
                End If
            End If
        Loop
        ifr.Close()
        ofr.Close()
    End Sub

    ''' <summary>
    ''' The major donor of each acceptor of final_results: the donor that is the best hit (the
    ''' first row, as results2 keeps blastn's order) in most of the acceptor's windows, the one met
    ''' first on a tie. It fills major_donor_hash (acceptor -> donor) and from_to_major_donor_hash
    ''' (acceptor -> the START-END of those windows, tab separated), and adds them to final_results
    ''' as the MAJOR_DONORS section that savedgv writes, so that fill_datagrid reads them back.
    ''' </summary>
    Private Sub find_major_donors()
        major_donor_hash.Clear()
        from_to_major_donor_hash.Clear()
        Dim window_regex As New Regex("^(\S+)---(\S+)-->(\S+)$")
        Dim acceptors As New List(Of String)
        'ACCEPTOR TAB DONOR, IN THE ORDER MET, WITH THE NUMBER AND THE START-END OF ITS WINDOWS
        Dim pairs As New List(Of String)
        Dim pair_windows As New Hashtable
        Dim pair_fromto As New Hashtable

        Dim ifr As New StreamReader("final_results")
        Dim anostring As String = ifr.ReadLine()
        Dim lastwindow As String = Nothing
        Do
            anostring = ifr.ReadLine()
            If anostring Is Nothing Then Exit Do
            Dim fields As String() = anostring.Split(vbTab)
            If fields.Count > 3 AndAlso fields(1) <> lastwindow Then
                lastwindow = fields(1)
                Dim matchwindow = window_regex.Match(fields(1))
                If matchwindow.Success Then
                    Dim acceptor As String = matchwindow.Groups(1).ToString
                    Dim pair As String = acceptor & vbTab & fields(3)
                    If Not acceptors.Contains(acceptor) Then acceptors.Add(acceptor)
                    If Not pairs.Contains(pair) Then pairs.Add(pair)
                    pair_windows(pair) = pair_windows(pair) + 1
                    pair_fromto(pair) = pair_fromto(pair) & vbTab & matchwindow.Groups(2).ToString & "-" & matchwindow.Groups(3).ToString
                End If
            End If
        Loop
        ifr.Close()

        For Each acceptor In acceptors
            Dim most As Integer = 0
            For Each pair In pairs
                If pair.StartsWith(acceptor & vbTab) And pair_windows(pair) > most Then
                    most = pair_windows(pair)
                    major_donor_hash(acceptor) = pair.Substring(acceptor.Length + 1)
                    from_to_major_donor_hash(acceptor) = pair_fromto(pair).ToString.Substring(1)
                End If
            Next
        Next

        Dim ofr As New StreamWriter("final_results", True, System.Text.Encoding.ASCII)
        ofr.WriteLine("<MAJOR_DONORS>")
        For Each acceptor In acceptors
            ofr.WriteLine(acceptor & vbTab & major_donor_hash(acceptor) & vbTab & from_to_major_donor_hash(acceptor))
        Next
        ofr.Close()
    End Sub

    ''' <summary>
    ''' Tells how long the blast took (DoWork measures it).
    ''' </summary>
    Private Sub blast_time_message(ByVal timestart As Date, ByVal timeend As Date, ByVal seconds As Integer, ByVal minutes As Integer, ByVal hours As Integer)
        MsgBox("Blast completed." & vbNewLine & vbNewLine & "Started: " & timestart.ToString & vbNewLine & "Ended: " & timeend.ToString & vbNewLine & _
               "Time: " & hours & " hours, " & minutes & " minutes, " & seconds & " seconds", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Runs blastn on the windows against "data" into results1, through proc so that Cancel can
    ''' kill it. What blastn writes to its error stream goes to TextBox14, which RunWorkerCompleted
    ''' takes as a failed run.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
        Handles BackgroundWorker1.DoWork
        Dim errortext As String
        proc = New Process()
        proc.StartInfo.FileName = "blastn"
        proc.StartInfo.Arguments = "-query query_formated.fasta -db data -out results1 -evalue " & evalue & " -word_size " & word_size & _
            " -gapopen " & gap_open & " -gapextend " & gap_extend & " -penalty " & penalty & " -reward " & reward & _
            " -outfmt " & Chr(34) & "6 qseqid sseqid evalue qstart qend sstart send bitscore qlen slen pident ppos" & Chr(34) & _
            " -max_target_seqs " & max_target_seqs
        proc.StartInfo.UseShellExecute = False
        proc.StartInfo.CreateNoWindow = True
        proc.StartInfo.RedirectStandardError = True
        Try
            proc.Start()
            errortext = proc.StandardError.ReadToEnd
            proc.WaitForExit()
        Catch ex As Exception
            errortext = ex.Message
        End Try

        timeend = Now
        Dim elapsed As Long = DateDiff(DateInterval.Second, timestart, timeend)
        hours = elapsed \ 3600
        minutes = (elapsed Mod 3600) \ 60
        seconds = elapsed Mod 60
        TextBox14.Invoke(Sub() TextBox14.Text = errortext)
    End Sub

End Class
