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
        Ui.Post(Sub() MyProject.Forms.Form8.Button4.PerformClick())
        Ui.ChooseFile(Ui.Copy(query))
        Ui.Post(Sub() MyProject.Forms.Form8.Button5.PerformClick())
        Ui.ChooseFile(Ui.Copy(database))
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
