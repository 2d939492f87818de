Imports WindowsApplication1.My

''' <summary>
''' The Blast window (Form1) as a user drives it from the main menu (Form8): the input files, the
''' recombination and genotyping runs, the Results and Sequence Tool tabs, and the rules they rest on.
''' </summary>
Public Class BlastWindowTests

    ''' <summary>Shows the main menu as Manual Analysis does.</summary>
    Private Shared Sub OpenMenu()
        Ui.Run(Sub()
                   If MyProject.Forms.Form15.Visible Then MyProject.Forms.Form15.Button2.PerformClick()
                   MyProject.Forms.Form8.Show()
               End Sub)
    End Sub

    ''' <summary>The main menu's Query file and Database file buttons with the files of tests/data.</summary>
    Private Shared Sub ChooseQueryAndDatabase(query As String, database As String)
        ' Each step waits for the label the handler sets after its dialog, so that the next
        ' dialog is not opened while the last one is still ending.
        Ui.Post(Sub() MyProject.Forms.Form8.Button4.PerformClick())
        Ui.ChooseFile(Ui.Copy(query))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label21.Text = Path.Combine(Ui.Work, query)))
        Ui.Post(Sub() MyProject.Forms.Form8.Button5.PerformClick())
        Ui.ChooseFile(Ui.Copy(database))
        Assert.True(Ui.WaitFor(Function() MyProject.Forms.Form8.Label22.Text = Path.Combine(Ui.Work, database)))
    End Sub

    ''' <summary>
    ''' The main menu with query, database and groups file chosen, then its run button (Button7)
    ''' in the given mode (0 recombination, 1 genotyping), which opens Form1. The groups file goes
    ''' through the genotyping mode's Evolutionary Groups button (Form1.Button8_Click); the
    ''' recombination mode's own button opens Form4, another issue's window.
    ''' </summary>
    Private Shared Sub OpenBlastWindow(mode As Integer, groups As String, Optional query As String = "query.fasta", Optional database As String = "database.fasta")
        OpenMenu()
        Ui.Run(Sub() MyProject.Forms.Form8.RadioButton2.Checked = True)
        ChooseQueryAndDatabase(query, database)
        Ui.Post(Sub() MyProject.Forms.Form8.Button8.PerformClick())
        Ui.ChooseFile(Ui.Copy(groups))
        Assert.StartsWith("Successfully loaded", Ui.Answer())
        If mode = 0 Then Ui.Run(Sub() MyProject.Forms.Form8.RadioButton1.Checked = True)
        Ui.Run(Sub() MyProject.Forms.Form8.Button7.PerformClick())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form1.Visible))
    End Sub

    ''' <summary>Blast with the issue's parameters; answers the time message and Form2's count.</summary>
    Private Shared Function RunBlast() As String
        Ui.Run(Sub()
                   Dim f = MyProject.Forms.Form1
                   f.TextBox1.Text = "200" : f.TextBox2.Text = "100" : f.TextBox3.Text = "10"
                   f.TextBox4.Text = "5" : f.TextBox5.Text = "2" : f.TextBox6.Text = "-3"
                   f.TextBox7.Text = "2" : f.TextBox8.Text = "11" : f.TextBox9.Text = "3"
                   f.Button9.PerformClick()
               End Sub)
        Assert.StartsWith("Blast completed", Ui.Answer())
        Return Ui.Answer()
    End Function

    ''' <summary>Hides the windows a run opened and shows the main menu again.</summary>
    Private Shared Sub CloseRun()
        Ui.Run(Sub()
                   MyProject.Forms.Form2.Hide()
                   MyProject.Forms.Form1.Hide()
               End Sub)
        OpenMenu()
    End Sub

    <Fact>
    Public Sub Recombination_run_lists_REC_1_with_GB_donors_over_its_second_half()
        OpenBlastWindow(0, "groups.txt")
        Assert.Equal("Total possible acceptors found: 1", RunBlast())
        Assert.Equal({"REC_1"}, Ui.Run(Function() MyProject.Forms.Form2.ListBox4.Items.Cast(Of String).ToArray))
        Dim donors = Ui.Run(Function() MyProject.Forms.Form2.ListBox3.Items.Cast(Of String).ToArray)
        Assert.NotEmpty(donors)
        For Each d In donors
            ' "acceptor donor start end length"
            Dim f = d.Split(" "c)
            Assert.Equal("REC_1", f(0))
            Assert.StartsWith("GB_", f(1))
            Assert.True(CInt(f(2)) >= 500, d)
        Next
        Assert.StartsWith("GB_", Ui.Run(Function() CStr(MyProject.Forms.Form1.acceptor_mdonor_hash("REC_1"))))
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Panel13.Visible AndAlso MyProject.Forms.Form2.Panel13.Controls.Count > 1))
        CloseRun()
    End Sub

    <Fact>
    Public Sub Main_menu_loads_the_query_and_database_files_through_Form1()
        OpenMenu()
        ChooseQueryAndDatabase("query.fasta", "database.fasta")
        Assert.Equal(Path.Combine(Ui.Work, "query.fasta"), Ui.Run(Function() MyProject.Forms.Form8.Label21.Text))
        Assert.Equal(Path.Combine(Ui.Work, "database.fasta"), Ui.Run(Function() MyProject.Forms.Form1.Label22.Text))
        Assert.Equal(3, Ui.Run(Function() MyProject.Forms.Form1.Seqhash.Count))
        Assert.Equal(1200, Ui.Run(Function() CStr(MyProject.Forms.Form1.Seqhash("REC_1")).Length))
        Assert.Equal(9, Ui.Run(Function() MyProject.Forms.Form1.dbhash.Count))
        ' A cancelled dialog keeps the file chosen before.
        Ui.Post(Sub() MyProject.Forms.Form8.Button4.PerformClick())
        Ui.ChooseFile(Nothing)
        Assert.Equal(Path.Combine(Ui.Work, "query.fasta"), Ui.Run(Function() MyProject.Forms.Form8.Label21.Text))
    End Sub

End Class
