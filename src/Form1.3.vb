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
    Public major_donor_hash1 As New Hashtable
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
    Private datagridviewcolumn1 As Integer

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
    ''' Starts the blast (Panel3_Click calls it). To be written.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Runs a whole command line (Form2.5, Form2.8, Form7) through the command interpreter, which
    ''' handles its quotes and its ">" redirection: cmd.exe on Windows, /bin/sh here. It returns
    ''' when the command has ended, whatever wait says, since every caller reads the files the
    ''' command writes right after.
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
    ''' Writes final_results without the group filter (themode 1). To be written.
    ''' </summary>
    Private Sub format_results_no_filter()
    End Sub

    ''' <summary>
    ''' Finds the major donor of each acceptor after format_results. To be written.
    ''' </summary>
    Private Sub find_major_donors()
    End Sub

    ''' <summary>
    ''' Tells how long the blast took. To be written.
    ''' </summary>
    Private Sub blast_time_message(ByVal timestart As Date, ByVal timeend As Date, ByVal seconds As Integer, ByVal minutes As Integer, ByVal hours As Integer)
    End Sub

    ''' <summary>
    ''' Runs blastn in the background. To be written.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
    End Sub

End Class
