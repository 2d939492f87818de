' Turns BLAST result files into classification output on the Windows form. format_results copies
' results1 into results2 without self-hits and adds an end marker row. It then calls
' best_same_serotype_assignment_for_unique_seqs, which picks a most frequent subject group for
' each query whose group no other database entry shares. Next it groups results2 rows into blocks,
' writes final_results and finally calls find_major_donors. The group lookups in both routines
' read genbankexp_hash, which open_idfile fills through Button8_Click, and deletefiles removes the
' working files when the form closes. Option Compare Text makes every = and <> string test in this
' file case-insensitive.
Option Compare Text
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "FIND BEST ALIGNMENT SO"

    ''' <summary>
    ''' Needs results2 to be written and closed beforehand, as format_results does. The four shared
    ''' tables are emptied first, so each call rebuilds them from Seqhash, dbhash and
    ''' genbankexp_hash. The result for each unique query goes to
    ''' genbankexp_hash_uniq_query_evol_groups1, and the kept rows go to results_for_alone.
    ''' </summary>
    Private Sub best_same_serotype_assignment_for_unique_seqs()                        'HERE THE FINAL ANALYSIS IS PERFORMED. IT GROUPS SEQUENCES TO DETECT UNIQUE  
        genbankexp_hash_uniq_query_evol_groups.Clear()                                 'ONES AND SAVES THEIR EVOLUTION GROUPS IN GENBANKEXP_HASH_UNIQ_QUERY_EVOL_GROUPS HASH TABLE WHICH WILL BE USED LATER FOR THE CLASSIFICATION. WHENEVER   
        genbankexp_hash_queries.Clear()                                                'NECESSARY, GENBANKEXP_HASH_UNIQ_QUERY_EVOL_GROUPS IS UPDATED
        genbankexp_hash_db.Clear()                                                     'THEN IT DETECTS EVOLUTION GROUPS FOR BLAST OUTPUT SEQUENCES
        resulthash.Clear()                                                             'AND FILTERS RESULTS TO OBEY THE THRESHOLD DISTANCE SO THAT ONLY CLOSEST EVOLUTION GROUPS ARE CONSIDERED. 

        Dim query, anse1, anse2, subject, dist, ans, myorg As Object

        ' Each query id is paired with its group from genbankexp_hash. The loop at 25 does the
        ' same for database ids.
        For Each entry In Seqhash.Keys
            genbankexp_hash_queries(entry) = genbankexp_hash(entry)
        Next

        For Each entry In dbhash.Keys
            genbankexp_hash_db(entry) = genbankexp_hash(entry)
        Next

        Dim rowcount = -1
        ' A query counts as unique when no database entry with a different id has the same group.
        ' Example: query Q1 in group G1, with database entries Q1 (G1) and D2 (G2). The only G1
        ' match is Q1 itself, so rowcount stays 0 and Q1 is stored. rowcount is reset to 0 for
        ' each query, so its starting -1 is never tested.
        For Each element In genbankexp_hash_queries.Keys
            rowcount = 0
            For Each element2 In genbankexp_hash_db.Keys
                If element <> element2 And genbankexp_hash_queries(element) = genbankexp_hash_db(element2) Then
                    rowcount = rowcount + 1
                End If
                If rowcount > 0 Then
                    Exit For
                End If
            Next

            If rowcount = 0 Then
                genbankexp_hash_uniq_query_evol_groups(element) = genbankexp_hash_queries(element)
            End If

        Next

        ' Opened with append False, so each run overwrites the file. It collects the kept rows for
        ' all unique queries in turn.
        Dim ofile8 As New StreamWriter("results_for_alone", False, Encoding.ASCII)
        Dim key1

        For Each key1 In genbankexp_hash_uniq_query_evol_groups.Keys
            ' results2 is reopened for each unique query, so the whole file is scanned once per
            ' unique query.
            Dim ofile7 As New StreamReader("results2")
            Dim tocheck As String = Nothing
            Dim tocheck2 As String = Nothing
            Dim anostring5 As String
            Dim hitgroups As New List(Of String)

            Do
                anostring5 = ofile7.ReadLine()
                ' An empty line compares equal to Nothing, so reading stops at the first blank
                ' line as well as at end of file.
                If anostring5 <> Nothing Then
                    ' Spaces are stripped before matching, so results2_regex sees the fields
                    ' without spaces, and results_for_alone receives this stripped form.
                    anostring5 = anostring5.Replace(" ", "")
                    Dim matchanostring5 = results2_regex.Match(anostring5)

                    'MADAM CURYE - JQ085099 - Homo_sapiens   AB084353   0.0    1       416     1       491  
                    'MADAM CURYE - JQ085099 - Carie - AB084353       0.0     1       416     1       491


                    If matchanostring5.Success Then
                        query = matchanostring5.Groups(1).ToString
                        anse1 = matchanostring5.Groups(2).ToString
                        anse2 = matchanostring5.Groups(3).ToString
                        subject = matchanostring5.Groups(4).ToString
                        dist = matchanostring5.Groups(8).ToString
                        ' Dots and commas are removed so the distance becomes plain digit text,
                        ' for example "0.0" becomes "00". It is later compared as text, not as a
                        ' number.
                        dist = dist.ToString.Replace(",", "")
                        dist = dist.ToString.Replace(".", "")
                        ' ans joins the query with groups 2 and 3, and consecutive rows that share
                        ' it form one block.
                        ans = query & anse1 & anse2
                        myorg = genbankexp_hash(subject)
                    End If

                    ' If a line fails to match, query and the other values keep those of the last
                    ' matching line.
                    If query = key1 Then
                        ' The first row of a block sets the reference distance in tocheck. Later
                        ' rows of the same block go to the Else branch and are kept only when
                        ' their distance text is identical.
                        If ans <> tocheck2 Then
                            tocheck = dist
                            tocheck2 = ans

                            ofile8.WriteLine(anostring5)
                            ' This check looks for the whole tab-separated entry in this key's value.
                            ' The check further down looks for a substring of it.
                            If Not (resulthash(key1) & vbTab).Contains(vbTab & ans & " " & myorg & vbTab) Then
                                resulthash(key1) = resulthash(key1) & vbTab & ans & " " & myorg
                                ' myorg is added only together with a new entry in resulthash, so
                                ' each ans and group pair counts once per query.
                                hitgroups.Add(myorg)
                            End If

                        Else

                            ' Example: a block with distances "0.0", "0.0" and "0.5" becomes "00",
                            ' "00" and "05". The first row sets "00", the second equals it and is
                            ' kept, and the third is skipped.
                            If dist = tocheck Then
                                ofile8.WriteLine(anostring5)

                                If Not resulthash(key1).ToString.Contains(ans & " " & myorg) Then
                                    resulthash(key1) = resulthash(key1) & vbTab & ans & " " & myorg
                                    hitgroups.Add(myorg)
                                End If

                            End If

                        End If

                    End If
                End If



            Loop Until anostring5 = Nothing


            ofile7.Close()

            '...........................................................................................................................
            'HERE IT GROUPS THE SEQUENCES CONSIDERING HOW MANY TIMES THEY APPEARED IN THE FILTERED BLAST RESULTS. THEN IT FINDS WHICH 
            'GROUP APPEARED THE MOST AND WRITES ITS NAME IN A DICTIONARY:GEBANKEXP_HASH_UNIQ_QUERY_GROUP1
            Dim groupedhits = hitgroups.GroupBy(Function(value) value)
            ' finalhash is a shared field, cleared for every query. l(0) is the first element of a
            ' group, which equals its key. Example: hitgroups A, B, A gives A = 2 and B = 1, so
            ' topserotype is A.
            finalhash.Clear()
            For Each l In groupedhits
                finalhash(l(0)) = l.Count
            Next
            ' Strict > keeps the group met first when counts tie. With an empty hitgroups,
            ' topserotype stays Nothing and Nothing is stored.
            Dim occurence As Double = 0
            Dim topserotype As String = Nothing

            For Each serotype In finalhash.Keys
                If finalhash(serotype) > occurence Then
                    occurence = finalhash(serotype)
                    topserotype = serotype
                End If
            Next

            ' This is stored in the table with the suffix 1, not in the one used to mark
            ' uniqueness. format_results reads it to replace a unique query's own group.
            genbankexp_hash_uniq_query_evol_groups1(key1) = topserotype
            '...........................................................................................................................


        Next

        ofile8.Close()
        '****************************************************************
        'empty those variables because of high memory usage
        query = Nothing
        anse1 = Nothing
        anse2 = Nothing
        dist = Nothing
        dist = Nothing
        ans = Nothing
        '****************************************************************
    End Sub

#End Region


#Region "FORMAT RESULTS"

    ''' <summary>
    ''' Mode 1 hands off to format_results_no_filter. Otherwise there are three passes in a fixed
    ''' order: results1 is filtered into results2 and closed, the unique query groups are computed
    ''' from results2, then results2 is grouped into final_results and closed before
    ''' find_major_donors runs.
    ''' </summary>
    Private Sub format_results()
        Dim secondcriter As Integer

        If themode = 1 Then
            format_results_no_filter()
        Else
            ' CDbl throws on non-numeric text, and CInt rounds halves to even, so "2.5" gives 2
            ' and "3.5" gives 4. The value is used below as percentage * 100.
            percentage = CInt(CDbl(TextBox9.Text))

            '*******************************************************************************************************************************
            ' In this section, here results are filtered and reconstructed according to the distance value that is supplied 
            ' these results are ordered according to the following pattern 
            'ID EVOLUTION_GROUP SAME_SPECIES SAME_SPECIES_GROUP CLOSEST_SEQUENCE_DETECTED_FROM_ANOTHER_SPECIES SERO25000 E.V.TAY SERO2500 SERO800 KENT_TYPE
            'in the same order, ID is the matched query (the name of the sequence in the .fasta file)
            '*******************************************************************************************************************************

            'In the array results, results of the BLAST are examined in order to find distances between sequences.
            'The idea is that there can be more than one entries for a given query- database sequence pair. This is 
            'related to distances between the sequences. For example, if a given query is close to different regions 
            'of the same database entry (gene) again, such situations are included in this small region of code. However
            'if different fragments are used in the analysis, then total distance is calculated.

            'In the following array only the single results are written by searching for occurences in which the same 
            'database entry-query pair exists in more than one row. If there is sequence seix, seix2 and seix3 and possible 
            'they are different fragments of a gene but not consequitive, they are clustered and total distance is written 
            'as one row. The added 0,0000 at the end stands for the end of the file!!!!(in other words a threshold). This
            'is necessary in order to be able to find the closest match.

            Dim ifr As New StreamReader("results1")
            Dim ofr As New StreamWriter("results2", False, Encoding.ASCII)

            Dim anostring As String

            Do
                anostring = ifr.ReadLine()

                ' An empty line equals Nothing here, so a blank line in results1 ends the copy.
                If anostring <> Nothing Then
                    Dim remove_self_detects = self_detect_regex.Match(anostring)

                    ' Lines that do not match self_detect_regex are dropped. Lines whose two names
                    ' are equal, ignoring case, are also dropped.
                    If remove_self_detects.Success = True Then
                        Dim name1_selfdetect As String = remove_self_detects.Groups(1).ToString
                        Dim name2_selfdetect As String = remove_self_detects.Groups(2).ToString

                        If name1_selfdetect <> name2_selfdetect Then
                            ofr.WriteLine(anostring)
                        End If

                    End If

                End If

            Loop Until anostring = Nothing

            ' The second loop writes out a block only when a row with a new name1+macro1+windowend key
            ' arrives. This end row has a key no real row has, so it flushes the last real block.
            ' It is written after filtering, so it always reaches results2.
            ofr.WriteLine("END_POINT---0--->0" & vbTab & "0000" & vbTab & "0000" & vbTab & "0000" & vbTab & "0000" & vbTab & "0000" & vbTab & "0000" & vbTab & " 0000" & vbTab & "0000" & vbTab & "0000" & vbTab & "0000" & vbTab & "0000")
            ifr.Close()
            ofr.Close()
            ' Called after ofr is closed, so results2 is complete when it is read there and again
            ' below.
            best_same_serotype_assignment_for_unique_seqs()

            Dim ifr2 As New StreamReader("results2")                    'In this subroutine, results from file 2 are grouped here for specific names (e.g.virus variants)
            Dim ofr2 As New StreamWriter("final_results", False, Encoding.ASCII)
            ' The columns from the second S-ORGANISM onward hold the block's closing same-group
            ' row. Its group and fields are appended after those of the hit row.
            ofr2.WriteLine("Q-ORGANISM" & vbTab & "Q-ACCESSION" & vbTab & "S-ORGANISM" & vbTab & "S-ACCESSION" & vbTab & "E-VALUE" _
                        & vbTab & "Q-START" & vbTab & "Q-END" & vbTab & "S-START" & vbTab & "S-END" & vbTab & "BITSCORE" _
                        & vbTab & "Q-LENGTH" & vbTab & "S-LENGTH" & vbTab & "PIDENT" & vbTab & "PPOS" & vbTab & "S-ORGANISM" _
                        & vbTab & "S-ACCESSION" & vbTab & "E-VALUE" & vbTab & "Q-START" & vbTab & "Q-END" & vbTab & "S-START" & vbTab & "S-END" & vbTab & "BITSCORE" _
                        & vbTab & "Q-LENGTH" & vbTab & "S-LENGTH" & vbTab & "PIDENT" & vbTab & "PPOS")
            Dim anestring As String
            Dim name1 As String = Nothing
            Dim querygroup As String = Nothing
            Dim windowend As Integer
            Dim last As String
            Dim last2 As String
            Dim subject As String = Nothing
            Dim subjectgroup As String = Nothing
            Dim lastwindowkey As String = Nothing
            Dim warning As Boolean = True
            Dim samegroupfound As Boolean = False
            Dim windowkey As String = Nothing
            ' State carried from row to row: lastwindowkey, warning, samegroupfound,
            ' structurelist, secondcriter and q1 describe the current block until the next block
            ' starts and flushes it.
            Dim structurelist As New List(Of String)
            Dim sliding As Boolean = True
            Dim q1 As String = Nothing
            Dim macro1 As Integer
            Dim anestring2 As String = Nothing
            Dim macro4 As String
            Dim macro5 As Integer
            Dim macro6 As String


            Do
                anestring = ifr2.ReadLine()
                ' At end of file anestring is Nothing and Replace throws. The Catch swallows this,
                ' and the test at 256 then ends the loop.
                Try
                    anestring2 = anestring.Replace(" ", "")
                Catch ex As Exception

                End Try

                If anestring <> Nothing Then
                    Dim matchanestring = results2_regex.Match(anestring2)

                    If matchanestring.Success Then

                        name1 = matchanestring.Groups(1).ToString
                        ' macro1, windowend and macro5 are Integer, so groups 2, 3 and 6 must hold
                        ' numeric text or the assignment throws.
                        macro1 = matchanestring.Groups(2).ToString
                        windowend = matchanestring.Groups(3).ToString
                        subject = matchanestring.Groups(4).ToString
                        macro4 = matchanestring.Groups(5).ToString
                        macro5 = matchanestring.Groups(6).ToString
                        last = matchanestring.Groups(7).ToString
                        macro6 = matchanestring.Groups(8).ToString
                        macro6 = macro6.Replace(".", "")
                        macro6 = macro6.Replace(",", "")
                        last2 = matchanestring.Groups(9).ToString
                        querygroup = genbankexp_hash(name1)

                        ' For a query judged unique, the group chosen from its most frequent hits
                        ' replaces its own group from the ID file.
                        If genbankexp_hash_uniq_query_evol_groups1.ContainsKey(name1) Then
                            querygroup = genbankexp_hash_uniq_query_evol_groups1(name1)
                        End If

                        subjectgroup = genbankexp_hash(subject)
                        ' Example: name1 "Q1", macro1 1 and windowend 416 give the key "Q11416".
                        windowkey = name1 & macro1 & windowend
                        ' Rows sharing name1+macro1+windowend form one block. Within a block, rows are
                        ' taken until the first row whose subject group equals the query group.
                        ' warning = False then ignores the rest of the block.
                        If windowkey = lastwindowkey Then
                            If warning = False Then
                                Continue Do

                            Else
                                If querygroup = subjectgroup Then
                                    warning = False
                                    ' q1 keeps the distance digits of the same-group row. When the
                                    ' block is flushed, every other row is measured against it.
                                    q1 = macro6
                                    samegroupfound = True
                                    structurelist.Add(anestring2)
                                Else
                                    ' secondcriter holds group 6 of the block's first row. Rows of
                                    ' another group are kept only when they share that value.
                                    If macro5 = secondcriter Then
                                        structurelist.Add(anestring2)
                                    Else
                                        Continue Do
                                    End If
                                End If
                            End If
                        Else
                            lastwindowkey = windowkey
                            ' The block just ended is written only when it holds more than one row
                            ' and reached a row of the query's own group.
                            If structurelist.Count > 1 Then
                                If samegroupfound = True Then

                                    For g = 0 To structurelist.Count - 1
                                        Dim anestringy As String
                                        ' If a stored row fails to match, macro6 keeps the value
                                        ' from the previous row.
                                        Dim matchalakali = results2_regex.Match(structurelist.Item(g))

                                        If matchalakali.Success = True Then
                                            anestringy = matchalakali.Groups(1).ToString
                                            macro6 = matchalakali.Groups(8).ToString
                                            macro6 = macro6.Replace(".", "")
                                            macro6 = macro6.Replace(",", "")
                                        End If

                                        ' Example: macro6 "0.0800" gives 800 and q1 "0.0300" gives
                                        ' 300. The difference of 500 passes with percentage 2,
                                        ' since 2 * 100 = 200.
                                        If CInt(macro6) - CInt(q1) >= percentage * 100 Then

                                            ' The same-group row is always the last item, since
                                            ' nothing is added after warning turns False. This
                                            ' text test excludes it and any row identical to it.
                                            If structurelist.Item(g) <> structurelist.Item(structurelist.Count - 1) Then
                                                Dim matchalakali3 = final_results_regex.Match(structurelist.Item(g))
                                                Dim anestring9 As String = Nothing
                                                Dim q2 As String = Nothing
                                                Dim q3 As String = Nothing
                                                Dim q4 As String = Nothing
                                                Dim anestring10 As String = Nothing
                                                Dim anestring12 As String = Nothing
                                                Dim anestring13 As String = Nothing
                                                Dim q5 As String = Nothing
                                                Dim anestring14 As String = Nothing

                                                If matchalakali3.Success = True Then
                                                    anestring9 = matchalakali3.Groups(1).ToString
                                                    q2 = matchalakali3.Groups(2).ToString
                                                    q3 = matchalakali3.Groups(3).ToString
                                                    q4 = matchalakali3.Groups(4).ToString
                                                    ' Groups 1 and 3 of final_results_regex are looked
                                                    ' up in genbankexp_hash for the query group and the
                                                    ' hit's subject group.
                                                    anestring10 = genbankexp_hash(anestring9)
                                                    anestring12 = genbankexp_hash(q3)
                                                End If
                                                Dim matchalakali4 = final_results_regex.Match(structurelist.Item(structurelist.Count - 1))

                                                If matchalakali4.Success = True Then
                                                    anestring13 = matchalakali4.Groups(3).ToString
                                                    q5 = matchalakali4.Groups(4).ToString
                                                    anestring14 = genbankexp_hash(anestring13)
                                                End If
                                                ' One output row per kept hit: the query group and
                                                ' fields, the hit's subject group and fields, then
                                                ' the same-group row's subject group and fields.
                                                ofr2.WriteLine(anestring10 & vbTab & anestring9 & q2 & anestring12 & vbTab & q3 & q4 & vbTab & anestring14 & vbTab & anestring13 & q5)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                            structurelist.Clear()
                            ' secondcriter and the cleared list now belong to the new block, whose
                            ' first row is the current one.
                            secondcriter = macro5
                            samegroupfound = False

                            ' If the block's first row already has the query's own group, nothing
                            ' is added. The block is then never written, because writing needs
                            ' more than one row and samegroupfound.
                            If querygroup = subjectgroup Then
                                warning = False
                            Else
                                structurelist.Add(anestring2)
                                warning = True
                            End If

                        End If

                    End If
                End If

            Loop Until anestring = Nothing

            ifr2.Close()
            ofr2.Close()

            ' Runs only after final_results is closed.
            find_major_donors()

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Loads the ID-to-group file into genbankexp_hash. The name comes from Form4's save dialog
    ''' when Form4.calledfromform4 is set, and from OpenFileDialog1 otherwise. Every failure shows a
    ''' message, resets Label23 and clears idfilename before returning. The final count check runs
    ''' only after a load that raised no error and left proceed True.
    ''' </summary>
    Public Sub Button8_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button8.Click
        ' Cleared first, so cancelling the dialog at 453 leaves no file name set.
        idfilename = Nothing

        If Form4.calledfromform4 = True Then

            idfilename = Form4.SaveFileDialog1.FileName
            If My.Computer.FileSystem.FileExists(idfilename) Then
                Try
                    open_idfile()
                Catch ex As Exception
                    MsgBox("Please check the input file format", MsgBoxStyle.Critical)
                    Label23.Text = "-"
                    Form8.PictureBox7.Visible = False
                    idfilename = Nothing
                    Exit Sub
                End Try

                ' proceed False means open_idfile stopped at a rejected line. Entries read before
                ' that line remain in genbankexp_hash.
                If proceed = False Then
                    MsgBox("File contains unexpected spaces or tabs. Please check the input file format", MsgBoxStyle.Critical)
                    Label23.Text = "-"
                    Form8.PictureBox7.Visible = False
                    idfilename = Nothing
                    Exit Sub
                End If
            Else
                MsgBox("File not found", MsgBoxStyle.Exclamation)
                Label23.Text = "-"
                idfilename = Nothing
                Exit Sub
            End If

        Else

            OpenFileDialog1.Title = "Evolutionary groups file"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                idfilename = OpenFileDialog1.FileName
                If My.Computer.FileSystem.FileExists(idfilename) Then
                    Try
                        open_idfile()
                    Catch ex As Exception
                        MsgBox("Please check the input file format", MsgBoxStyle.Critical)
                        Label23.Text = "-"
                        Form8.Label23.Text = "-"
                        Form8.PictureBox7.Visible = False
                        idfilename = Nothing
                        Exit Sub
                    End Try

                    If proceed = False Then
                        MsgBox("File contains unexpected spaces or tabs. Please check the input file format", MsgBoxStyle.Critical)
                        Label23.Text = "-"
                        Form8.PictureBox7.Visible = False
                        idfilename = Nothing
                        Exit Sub
                    End If

                Else
                    MsgBox("File not found", MsgBoxStyle.Exclamation)
                    Label23.Text = "-"
                    idfilename = Nothing
                    Exit Sub

                End If

            Else
                Exit Sub

            End If


        End If

        ' A count of 0 means no line matched genbankexp_regex, for example in an empty file.
        If genbankexp_hash.Keys.Count = 0 Then
            genbankexp_hash.Clear()
            MsgBox("Please check the input file.", MsgBoxStyle.Information)
            Form4.Visible = False
            Label23.Text = "-"
            Form8.Label23.Text = "-"
            Form8.PictureBox7.Visible = False
            idfilename = Nothing
        Else
            MsgBox("Successfully loaded " & genbankexp_hash.Keys.Count & " IDs", MsgBoxStyle.Information)
            ' When the load was started from Form14's automatic run, its flag is reset and its
            ' status label shows the check image.
            If Form14.called_from_auto = True Then
                Form14.called_from_auto = False
                Form14.Label14.Image = My.Resources.check
                Form14.for_label14 = "ok"
            End If
            Form4.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Fills genbankexp_hash from idfilename, one key and group per line, and sets proceed to False
    ''' on the first rejected line. Exceptions from opening or reading the file reach the caller,
    ''' which reports them.
    ''' </summary>
    Public Sub open_idfile()

        genbankexp_hash.Clear()

        Label23.Text = idfilename
        proceed = True
        ' Label23 has just been given idfilename, so this holds only when idfilename itself is
        ' "-". Only in that case is the file thegenbankexp read instead.
        If themode = 1 And Label23.Text = "-" Then
            idfilename = "thegenbankexp"
        End If
        Dim afile As New StreamReader(idfilename)
        Dim anostring As String
        Do
            anostring = afile.ReadLine()
            ' Blank lines are skipped here but do not end the loop, because the loop ends only on
            ' Is Nothing, which is true just at end of file.
            If anostring <> Nothing Then
                ' Any space anywhere in a line rejects the whole file. genbankexp_regex1 at 501
                ' rejects further line forms.
                If anostring.Contains(" ") Then
                    proceed = False
                    afile.Close()
                    Exit Sub
                End If

                Dim matchanostring = genbankexp_regex1.Match(anostring)
                If matchanostring.Success Then
                    proceed = False
                    afile.Close()
                    Exit Sub
                End If

                Dim matchanostring2 = genbankexp_regex.Match(anostring)
                Dim key, value As String
                ' Lines matching neither regex are skipped silently.
                If matchanostring2.Success Then
                    key = matchanostring2.Groups(1).ToString
                    value = matchanostring2.Groups(2).ToString
                    ' For a repeated key, the first line wins and later ones are ignored.
                    If genbankexp_hash.ContainsKey(key) = False Then
                        genbankexp_hash.Add(key, value)
                    End If
                End If

            End If

        Loop Until anostring Is Nothing
        afile.Close()

    End Sub
    Private Sub Button9_MouseLeave(sender As System.Object, e As System.EventArgs) _
        Handles Button9.MouseLeave
        Label20.Text = ""
    End Sub
    ''' <summary>
    ''' Label20 acts as a hint line: each MouseMove handler writes the button's description and each
    ''' MouseLeave handler clears it.
    ''' </summary>
    Private Sub Button9_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles Button9.MouseMove
        Label20.Text = "Start Blast. IMPORTANT: Completion time depends on your system performance and query/database file size"
    End Sub
    Private Sub Button10_MouseLeave(sender As System.Object, e As System.EventArgs) _
        Handles Button10.MouseLeave
        Label20.Text = ""
    End Sub
    Private Sub Button10_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles Button10.MouseMove
        Label20.Text = "Start a new project"
    End Sub
    Private Sub Form1_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' Each file is deleted only if it exists, so a missing file causes no error. Paths are built
    ''' from the current directory, the same base the relative names used elsewhere resolve against
    ''' while it stays unchanged.
    ''' </summary>
    Public Sub deletefiles()
        Dim todelfiles As String = Nothing
        todelfiles = IO.Directory.GetCurrentDirectory() & "\thegenbankexp"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\data.nhr"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\data.nin"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\data.nsq"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\query_formated.fasta"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\results1"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\results2"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\final_results"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\query_for_filtering"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        '*************************************MUSCLE RELATED *****************************************************************
        todelfiles = IO.Directory.GetCurrentDirectory() & "\plotresults"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\for_muscle"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\muscle_aln"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\clusters.uc"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\centroids.fasta"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If
        ' centroids_oneline is removed only when Form8.isclosing is True and is kept otherwise.
        If Form8.isclosing = True Then
            todelfiles = IO.Directory.GetCurrentDirectory() & "\centroids_oneline"
            If My.Computer.FileSystem.FileExists(todelfiles) = True Then
                My.Computer.FileSystem.DeleteFile(todelfiles)
            End If
        End If

        todelfiles = IO.Directory.GetCurrentDirectory() & "\results_for_alone"
        If My.Computer.FileSystem.FileExists(todelfiles) = True Then
            My.Computer.FileSystem.DeleteFile(todelfiles)
        End If

    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        ' Closing is cancelled while checkprocess reports a running blastn, so the working files
        ' are not deleted under it.
        If checkprocess() = True Then
            e.Cancel = True
            MsgBox("A blastn process is in progress. Please terminate this process before closing this form")
            Exit Sub
        End If

        ' The files are deleted before Form8 is shown and Form2 is closed.
        deletefiles()
        Form8.Show()
        Form2.Close()

    End Sub


    Private Sub Form1_Load(sender As Object, e As System.EventArgs) _
        Handles Me.Load
        ' An interval of 1 ms is the smallest allowed, so Timer1 starts ticking almost at once
        ' after load.
        Timer1.Interval = 1
        Timer1.Enabled = True
        fixcontrols()
    End Sub
    ''' <summary>
    ''' Lays controls out left to right from each neighbour's Right edge, so the assignments must
    ''' run in this order. AutoSize is set on Button10 and Button12 before their Right edges are
    ''' read. TextBox12 ends up after Label37, because the later assignment replaces the first.
    ''' </summary>
    Private Sub fixcontrols()
        TextBox10.Left = Label12.Right + 1
        TextBox12.Left = RadioButton2.Right
        Label37.Left = TextBox11.Right
        TextBox12.Left = Label37.Right
        Button10.AutoSize = True
        Button12.AutoSize = True
        Label28.Left = Button10.Right + 8
        ComboBox3.Left = Label28.Right + 1
        Label38.Left = ComboBox3.Right + 5
        TextBox13.Left = Label38.Right + 1
        Button12.Left = TextBox13.Right + 5

        Label36.Top = Label31.Top - Label36.Height
        Label34.Top = Panel4.Top + 1
        Label35.Top = Label34.Bottom
    End Sub

End Class
