Imports System.Reflection
Imports WindowsApplication1.My

''' <summary>
''' The tools of the main menu (Form8): the groups file of the recombination mode (Form4), the
''' Sequence Editor (Form12), Sequence Clustering with its results window (Form13) and the tools
''' window (Form10).
''' </summary>
Public Class MainMenuToolsTests
    Private Const mixed_message As String = "T-RECS detected clusters that contain sequences from different evolutionary groups."

    ''' <summary>Calls a handler that no button of the test can press (a PictureBox's Click...).</summary>
    Private Shared Sub Handler(form As Object, name As String)
        ' The binding flags let private event handlers be found as well as public ones. Both
        ' arguments are Nothing, standing for sender and event args, so this only suits handlers
        ' that read neither. Exceptions the handler throws come back wrapped in a
        ' TargetInvocationException.
        form.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, {Nothing, Nothing})
    End Sub

    ''' <summary>Answers every message box that comes until none comes for a few seconds.</summary>
    Private Shared Function AnswerAll() As List(Of String)
        Dim texts As New List(Of String)
        ' Each Ui.Answer call presses OK on the next message box or returns Nothing once none has
        ' come within its wait of 5. Nothing ends the loop, and the texts stay in the order the
        ' boxes appeared.
        Dim text As String = Ui.Answer("OK", 5)
        While text IsNot Nothing
            texts.Add(text)
            text = Ui.Answer("OK", 5)
        End While
        Return texts
    End Function

    ''' <summary>Chooses the groups file through Form4, as a user of the recombination mode does.</summary>
    Private Shared Function LoadGroupsThroughForm4(path As String) As String
        ' The recombination mode is selected before Button8 is pressed, so the window that opens
        ' is Form4.
        Ui.Run(Sub()
                   MyProject.Forms.Form8.RadioButton1.Checked = True
                   MyProject.Forms.Form8.Button8.PerformClick()
               End Sub)
        ' Post is used, not Run, because the click goes on to a file dialog and then a message
        ' box, and ChooseFile and Answer must deal with these while the handler is still running.
        Ui.Post(Sub() MyProject.Forms.Form4.Button1.PerformClick())
        Ui.ChooseFile(path)
        ' The message box text becomes the result, for example "Successfully loaded 12 IDs" or one
        ' of Form4's refusals.
        Dim text As String = Ui.Answer()
        ' The handler goes on after its message box: its end clears the flag.
        Ui.WaitFor(Function() Not MyProject.Forms.Form4.calledfromform4, 10)
        Return text
    End Function

    ''' <summary>Empties the main menu's choices and goes back to the start window, as found.</summary>
    Private Shared Sub ClearMainMenu()
        ' Every test works on the same MyProject.Forms default instances, so this reset keeps one
        ' test's choices from reaching the next. The three picture-box handlers run first, then
        ' the mode is unchecked, Form4 is hidden, and Button3 goes back.
        Ui.Run(Sub()
                   Dim f8 = MyProject.Forms.Form8
                   Handler(f8, "PictureBox3_Click")
                   Handler(f8, "PictureBox7_Click")
                   Handler(f8, "PictureBox2_Click")
                   f8.RadioButton1.Checked = False
                   MyProject.Forms.Form4.Hide()
                   f8.Button3.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Groups_file_of_the_recombination_mode_is_chosen_through_Form4()
        Ui.OpenMenu()
        Dim groups As String = Ui.Copy("groups.txt")
        ' The copied groups.txt gives 12 IDs, and Form4 reports that count in its message box.
        Assert.Equal("Successfully loaded 12 IDs", LoadGroupsThroughForm4(groups))
        Assert.True(Ui.Run(Function()
                               Dim f8 = MyProject.Forms.Form8
                               ' A load that succeeds shows the path in Label23, sets genbankexp,
                               ' shows PictureBox7, hides Form4 and clears calledfromform4.
                               Return f8.Label23.Text = groups AndAlso f8.genbankexp AndAlso f8.PictureBox7.Visible AndAlso
                                      Not MyProject.Forms.Form4.Visible AndAlso Not MyProject.Forms.Form4.calledfromform4
                           End Function))
        ' Form1's own groups button opens its own dialog again.
        Ui.Post(Sub() MyProject.Forms.Form1.Button8_Click(Nothing, Nothing))
        Ui.ChooseFile(Nothing)
        ClearMainMenu()
    End Sub

    <Fact>
    Public Sub Form4_refuses_a_groups_file_with_spaces_or_not_found()
        Ui.OpenMenu()
        Dim spaced As String = Path.Combine(Ui.Work, "spaced_groups.txt")
        ' The tab separates the ID from the group, but the group "G A" contains a space, which is
        ' enough for Form4 to refuse the whole file.
        File.WriteAllText(spaced, "QA_1" & vbTab & "G A" & vbLf)
        Assert.Equal("File contains unexpected spaces or tabs. Please check the input file format", LoadGroupsThroughForm4(spaced))
        ' "-" means no groups file has been taken.
        Assert.Equal("-", Ui.Run(Function() MyProject.Forms.Form8.Label23.Text))
        Ui.Post(Sub() MyProject.Forms.Form4.Button1.PerformClick())
        ' A path that does not exist is refused with a different message.
        Ui.ChooseFile(Path.Combine(Ui.Work, "no_such_groups.txt"))
        Assert.Equal("File not found", Ui.Answer())
        Ui.WaitFor(Function() Not MyProject.Forms.Form4.calledfromform4, 10)
        ' After either refusal, Form4 stays open so another file can be chosen.
        Assert.True(Ui.Run(Function() MyProject.Forms.Form8.Label23.Text = "-" AndAlso MyProject.Forms.Form4.Visible))
        ClearMainMenu()
    End Sub

    <Fact>
    Public Sub Sequence_editor_puts_each_sequence_on_one_line_and_saves_it()
        Dim messy As String = Ui.Copy("messy.fasta")
        Dim edited As String = Path.Combine(Ui.Work, "edited.fasta")
        ' PictureBox11's Click opens Form12, and Label1 still shows "-" because no file has been
        ' loaded.
        Ui.Run(Sub() Handler(MyProject.Forms.Form8, "PictureBox11_Click"))
        Assert.Equal("-", Ui.Run(Function() MyProject.Forms.Form12.Label1.Text))
        Ui.Post(Sub() MyProject.Forms.Form12.Button1.PerformClick())
        Ui.ChooseFile(messy)
        ' WaitFor polls the condition for up to 10 and returns whether it came true. Label1
        ' showing the path means the file has been read.
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form12.Label1.Text = messy, 10))
        Ui.Post(Sub() MyProject.Forms.Form12.Button2.PerformClick())
        Ui.ChooseFile(edited)
        Assert.Equal("The edited file has been saved.", Ui.Answer())
        ' The saved file holds one header line and one sequence line for each record.
        Assert.Equal({">MESSY_1", "ACTAGTACGCATCATCGTGTCATCGATCAGTGTCGATCGTAGGT", ">MESSY_2", "TTTT"}, File.ReadAllLines(edited))
        ' The program reads it back as a query file.
        Assert.Equal("ACTAGTACGCATCATCGTGTCATCGATCAGTGTCGATCGTAGGT", Ui.Run(Function()
                                                                               ' Seqhash is keyed by the header without its ">",
                                                                               ' and the saved file must parse as a query file.
                                                                               MyProject.Forms.Form1.queryfilename = edited
                                                                               MyProject.Forms.Form1.open_queryfile()
                                                                               Return CStr(MyProject.Forms.Form1.Seqhash("MESSY_1"))
                                                                           End Function))
        Ui.Run(Sub() MyProject.Forms.Form12.Hide())
    End Sub

    <Fact>
    Public Sub Sequence_editor_filters_only_with_the_box_checked()
        Dim messy As String = Ui.Copy("messy.fasta")
        Dim unchecked As String() = Nothing, checkedagain As String() = Nothing
        ' Toggling CheckBox1 refills TextBox1 at once from the file named in Label1, so both
        ' states are read within one UI step. Label1 is set back to "-" afterwards.
        Ui.Run(Sub()
                   Dim f12 = MyProject.Forms.Form12
                   f12.Label1.Text = messy
                   f12.CheckBox1.Checked = False
                   unchecked = f12.TextBox1.Lines
                   f12.CheckBox1.Checked = True
                   checkedagain = f12.TextBox1.Lines
                   f12.Label1.Text = "-"
               End Sub)
        Assert.Equal({">MESSY_1", "ACTAG----TACGWNWCATCATCGTGTNN-NCATCGATCAGTGTCGATCGTAGGT", ">MESSY_2", "acgtRYacgtTTTT"}, unchecked)
        ' Only uppercase A, C, G and T survive the filter. For MESSY_1, the "-" gaps and W, N
        ' letters are dropped. For MESSY_2, "acgtRYacgtTTTT" loses the lowercase acgt and the R
        ' and Y, leaving "TTTT".
        Assert.Equal({">MESSY_1", "ACTAGTACGCATCATCGTGTCATCGATCAGTGTCGATCGTAGGT", ">MESSY_2", "TTTT"}, checkedagain)
    End Sub

    <Fact>
    Public Sub Sequence_clustering_shows_the_clusters_and_its_files_are_read_back()
        Ui.OpenMenu()
        Dim query As String = Ui.Copy("query.fasta")
        Dim annotation As String = Path.Combine(Ui.Work, "cluster_groups.txt")
        ' Button4 picks the query file, and Label21 then shows its path.
        Ui.Post(Sub() MyProject.Forms.Form8.Button4.PerformClick())
        Ui.ChooseFile(query)
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label21.Text = query, 10))
        ' The groups are loaded first so each centroid and member can be shown with its group
        ' after a tab.
        LoadGroupsThroughForm4(Ui.Copy("groups.txt"))
        Ui.Run(Sub()
                   Handler(MyProject.Forms.Form8, "PictureBox5_Click")
                   MyProject.Forms.Form8.TextBox1.Text = "80"
                   MyProject.Forms.Form8.Button1.PerformClick()
               End Sub)
        ' A clean run answers exactly one message box. The mixed-groups warning would add a second
        ' one.
        Assert.Equal({"Clustering process has been completed."}, AnswerAll())
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form13.Visible))
        Ui.Run(Sub()
                   Dim f13 = MyProject.Forms.Form13
                   ' Two centroids out of the three query sequences.
                   Assert.Equal("Centroids (2/3)", f13.Label2.Text)
                   Assert.Equal({"QA_1" & vbTab & "GA", "QC_1" & vbTab & "GC"}, f13.ListBox1.Items.Cast(Of String).OrderBy(Function(s) s))
                   ' Selecting a centroid fills ListBox2 with its cluster, centroid first, and
                   ' Label6 with the member count.
                   f13.ListBox1.SelectedItem = "QA_1" & vbTab & "GA"
                   Assert.Equal({"QA_1" & vbTab & "GA", "REC_1" & vbTab & "GA"}, f13.ListBox2.Items.Cast(Of String))
                   Assert.Equal("2", f13.Label6.Text)
                   ' ListBox3 lists only clusters whose members come from more than one group, and
                   ' none do here.
                   Assert.Empty(f13.ListBox3.Items)
                   f13.CheckBox1.Checked = True
                   ' The centroids become the query file and are read back as such.
                   MyProject.Forms.Form1.queryfilename = MyProject.Forms.Form8.Label21.Text
                   MyProject.Forms.Form1.open_queryfile()
                   Assert.Equal({"QA_1", "QC_1"}, MyProject.Forms.Form1.Seqhash.Keys.Cast(Of String).OrderBy(Function(s) s))
               End Sub)
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Ui.Work, "clusters")).FullName
        ' Button1 writes one fasta file for each cluster into the chosen folder, named Cluster_0,
        ' Cluster_1 and so on.
        Ui.Post(Sub() MyProject.Forms.Form13.Button1.PerformClick())
        Ui.ChooseFile(folder)
        Assert.Equal("2 fasta files have been saved.", Ui.Answer())
        Assert.Equal({"QA_1", "REC_1"}, Ui.Run(Function()
                                                   ' Cluster_0 holds the QA_1 centroid together with
                                                   ' REC_1.
                                                   MyProject.Forms.Form1.queryfilename = Path.Combine(folder, "Cluster_0.fasta")
                                                   MyProject.Forms.Form1.open_queryfile()
                                                   Return MyProject.Forms.Form1.Seqhash.Keys.Cast(Of String).OrderBy(Function(k) k).ToArray
                                               End Function))
        Ui.Post(Sub() MyProject.Forms.Form13.Button2.PerformClick())
        Ui.ChooseFile(annotation)
        Assert.Equal("The annotation file has been saved.", Ui.Answer())
        ' The annotation file is a groups file: Form4 loads it, with the clusters as groups.
        Assert.Equal("Successfully loaded 3 IDs", LoadGroupsThroughForm4(annotation))
        ' After the annotation file is loaded, members of one cluster share a group value, so
        ' REC_1 gets QA_1's value.
        Assert.Equal(Ui.Run(Function() MyProject.Forms.Form1.genbankexp_hash("QA_1")), Ui.Run(Function() MyProject.Forms.Form1.genbankexp_hash("REC_1")))
        ' The centroids as the Database file: makeblastdb and blastn open them, and the run ends
        ' with its results.
        Ui.Run(Sub()
                   ' CheckBox1 is unchecked before CheckBox2 is checked, so the centroids go to
                   ' the Database file rather than the query file. Button7 then starts the run.
                   MyProject.Forms.Form13.CheckBox1.Checked = False
                   MyProject.Forms.Form13.CheckBox2.Checked = True
                   MyProject.Forms.Form8.Button7.PerformClick()
               End Sub)
        Ui.Blast()
        Assert.StartsWith("Blast completed", Ui.Answer())
        ' Any further message boxes after the completion message are answered and ignored.
        AnswerAll()
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Visible))
        Ui.Run(Sub()
                   MyProject.Forms.Form1.Close()
                   MyProject.Forms.Form13.Button3.PerformClick()
               End Sub)
        ClearMainMenu()
    End Sub

    ''' <summary>Writes the two files the clustering leaves and lets Form8 read them into Form13.</summary>
    Private Shared Function ReadClusters(uc As String) As List(Of String)
        Ui.Start()
        File.WriteAllText(Path.Combine(Ui.Work, "centroids.fasta"), ">A1" & vbLf & "ACGT" & vbLf & ">B1" & vbLf & "ACGA" & vbLf)
        ' The uc text uses "|" as its column separator for readability and gets real tabs here.
        File.WriteAllText(Path.Combine(Ui.Work, "clusters.uc"), uc.Replace("|", vbTab))
        Ui.Run(Sub()
                   Dim f1 = MyProject.Forms.Form1
                   ' Each ID's group is its first letter, so A1, A2 and A3 fall in group A and B1
                   ' and B2 in group B. Both tables are cleared first, so only these five IDs
                   ' exist.
                   f1.genbankexp_hash.Clear()
                   f1.Seqhash.Clear()
                   For Each id In {"A1", "A2", "A3", "B1", "B2"}
                       f1.genbankexp_hash(id) = id.Substring(0, 1)
                       f1.Seqhash(id) = "ACGT"
                   Next
               End Sub)
        ' The completion handler is posted because it shows message boxes that AnswerAll must
        ' collect.
        Ui.Post(Sub() Handler(MyProject.Forms.Form8, "BackgroundWorker1_RunWorkerCompleted"))
        Dim texts = AnswerAll()
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form13.Visible))
        Return texts
    End Function

    <Fact>
    Public Sub A_uc_file_with_C_and_H_records_is_read_into_Form13()
        ' The S records open clusters 0 and 1. The H records add A2 at 97.5 and A3 at 95.0 to A1's
        ' cluster. The C records give the sizes 3 and 1.
        Dim texts = ReadClusters("S|0|4|*|*|*|*|*|A1|*" & vbLf & "H|0|5|97.5|+|0|0|4M|A2|A1" & vbLf & "H|0|6|95.0|+|0|0|4M|A3|A1" & vbLf &
                                 "S|1|4|*|*|*|*|*|B1|*" & vbLf & "C|0|3|*|*|*|*|*|A1|*" & vbLf & "C|1|1|*|*|*|*|*|B1|*" & vbLf)
        Assert.DoesNotContain(mixed_message, texts)
        Ui.Run(Sub()
                   Dim f13 = MyProject.Forms.Form13
                   Assert.Equal({"A1" & vbTab & "A", "B1" & vbTab & "B"}, f13.ListBox1.Items.Cast(Of String))
                   ' The 5 matches the five IDs set in ReadClusters, not the four members counted
                   ' in the C records.
                   Assert.Equal("Centroids (2/5)", f13.Label2.Text)
                   ' Panel1 stays hidden when no cluster mixes groups.
                   Assert.False(f13.Panel1.Visible)
                   f13.ListBox1.SelectedIndex = 0
                   Assert.Equal({"A1" & vbTab & "A", "A2" & vbTab & "A", "A3" & vbTab & "A"}, f13.ListBox2.Items.Cast(Of String))
                   ' Label4 shows the cluster number and Label6 its size, giving 0 and 3 here and
                   ' 1 and 1 below.
                   Assert.Equal({"0", "3"}, {f13.Label4.Text, f13.Label6.Text})
                   ' The centroid is plotted at 100, and each hit at the identity in its fourth
                   ' column.
                   Assert.Equal({100.0, 97.5, 95.0}, f13.Chart1.Series(0).Points.Select(Function(p) p.YValues(0)))
                   f13.ListBox1.SelectedIndex = 1
                   Assert.Equal({"B1" & vbTab & "B"}, f13.ListBox2.Items.Cast(Of String))
                   Assert.Equal({"1", "1"}, {f13.Label4.Text, f13.Label6.Text})
                   f13.Button3.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub A_cluster_that_mixes_groups_is_listed_in_ListBox3()
        ' There are no S records here. The H record for B2 still puts a group B sequence into
        ' cluster 0, whose centroid A1 is in group A, so that cluster counts as mixed.
        Dim texts = ReadClusters("H|0|4|90.0|+|0|0|4M|B2|A1" & vbLf & "H|0|4|99.0|+|0|0|4M|A2|A1" & vbLf &
                                 "C|0|3|*|*|*|*|*|A1|*" & vbLf & "C|1|1|*|*|*|*|*|B1|*" & vbLf)
        Assert.Contains(mixed_message, texts)
        Ui.Run(Sub()
                   Dim f13 = MyProject.Forms.Form13
                   ' Only the mixed cluster's centroid is listed. B1's cluster holds just itself.
                   Assert.Equal({"A1" & vbTab & "A"}, f13.ListBox3.Items.Cast(Of String))
                   Assert.True(f13.Panel1.Visible)
                   f13.Button3.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Form10_marks_the_tools_found_when_one_is_missing()
        Dim muscle As String = Path.Combine(Ui.Work, "muscle.exe")
        ' Moved away and back within one step of the UI thread, so no other mouse move sees it missing.
        Ui.Run(Sub()
                   File.Move(muscle, muscle & ".away")
                   ' With no setup folder to copy the tools from, the mouse move only sets the marks.
                   Try
                       Handler(MyProject.Forms.Form8, "Form8_MouseMove")
                   Finally
                       ' The Finally puts the file back even if the handler throws, so later tests
                       ' still find the tool.
                       File.Move(muscle & ".away", muscle)
                   End Try
                   Dim f10 = MyProject.Forms.Form10
                   f10.Show()
                   ' Label6 belongs to makeblastdb. Only the missing tool reads "not found".
                   Assert.Equal({"Muscle not found", "Blastn found", "Makeblastdb found"}, {f10.Label1.Text, f10.Label2.Text, f10.Label6.Text})
                   ' Only the missing tool's button is enabled, and only its PictureBox mark is
                   ' hidden.
                   Assert.Equal({True, False, False}, {f10.Button1.Enabled, f10.Button2.Enabled, f10.Button4.Enabled})
                   Assert.Equal({False, True, True}, {f10.PictureBox7.Visible, f10.PictureBox1.Visible, f10.PictureBox2.Visible})
                   f10.Hide()
               End Sub)
    End Sub
End Class
