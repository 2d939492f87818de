Imports System.Drawing
Imports WindowsApplication1.My

''' <summary>Pipeline Analysis (Form14), run from the start window on the small data.</summary>
Public Class PipelineTests
    Private Shared Function F14() As Form14
        Return MyProject.Forms.Form14
    End Function

    ''' <summary>
    ''' A file button and its dialog. Mono's file dialog, opened again while the one before is
    ''' still going, may return at once without showing: the click is then made again.
    ''' </summary>
    Private Shared Sub Pick(click As Action, filepath As String)
        ' Up to three tries: each posts the click, then answers the dialog within 10 seconds;
        ' after three failed tries the test ends with a TimeoutException.
        For attempt = 1 To 3
            Ui.Post(click)
            Try
                Ui.ChooseFile(filepath, 10)
                Ui.Finish()
                Return
            Catch ex As Exception
                ' Finish may fail too when no dialog came up; that error is dropped so the next
                ' try still runs.
                Try
                    Ui.Finish()
                Catch
                End Try
            End Try
        Next
        Throw New TimeoutException("no file dialog came up")
    End Sub

    ''' <summary>The three input files and a new output folder of this name given to Form14; START is enabled. Gives the folder.</summary>
    Private Shared Function GiveFiles(name As String) As String
        Ui.Start()
        ' Each test gets its own output folder under Ui.Work, so result files from the two tests
        ' never mix.
        Dim outdir As String = Path.Combine(Ui.Work, name)
        Directory.CreateDirectory(outdir)
        Dim query As String = Ui.Copy("query.fasta"), db As String = Ui.Copy("database.fasta"), groups As String = Ui.Copy("groups.txt")
        ' The start window, as Form8's Back shows it again after another test.
        Ui.Run(Sub()
                   MyProject.Forms.Form15.Show()
                   MyProject.Forms.Form15.Button1.PerformClick()
               End Sub)
        ' The query and database buttons go through Pick because their dialogs open one right
        ' after another.
        Pick(Sub() F14.Button1.PerformClick(), query)
        Pick(Sub() F14.Button2.PerformClick(), db)
        Ui.Run(Sub() F14.Button3.PerformClick())
        ' Posted rather than run, so this thread is free to answer the file dialog that the click
        ' opens before the click returns.
        Ui.Post(Sub() MyProject.Forms.Form4.Button1.PerformClick())
        Ui.ChooseFile(groups)
        ' The twelve IDs are those of the copied groups.txt; any other count means the wrong file
        ' was read.
        Assert.Equal("Successfully loaded 12 IDs", Ui.Answer())
        Ui.Post(Sub() F14.Button4.PerformClick())
        Ui.ChooseFile(outdir)
        Ui.Finish()
        Ui.Run(Sub() F14.Activate())
        ' START is awaited for up to 10 seconds after Form14 is activated again.
        Assert.True(Ui.WaitFor(Function() F14.Button5.Enabled, 10))
        Return outdir
    End Function

    <Fact>
    Public Sub Pipeline_saves_the_results_before_and_after_clustering()
        Dim outdir As String = GiveFiles("pipeline_out")
        Ui.Run(Sub() F14.Button5.PerformClick())
        Dim said As New List(Of String)
        ' The pipeline gets five minutes. Each message shown before Button7 is enabled is answered
        ' and kept, waiting up to 5 seconds for each; Nothing means none came.
        Dim until As Date = Now.AddMinutes(5)
        While Not Ui.Run(Function() F14.Button7.Enabled) And Now < until
            Dim text As String = Ui.Answer(seconds:=5)
            If text IsNot Nothing Then said.Add(text)
        End While
        ' Two "File saved" messages are expected: one for the results before clustering and one
        ' for those after. The messages go into the failure text.
        Assert.True(said.Where(Function(t) t = "File saved").Count = 2, String.Join(" | ", said))
        Dim before As String = File.ReadAllText(Path.Combine(outdir, "results_before_clustering.txt"))
        Assert.Contains(vbTab & "REC_1---", before)
        Assert.Contains(vbTab & "GB" & vbTab & "GB_", before)
        Assert.True(File.Exists(Path.Combine(outdir, "results_after_clustering.txt")))
        ' Button6 shows the pipeline's results in Form2, where the one acceptor REC_1 is listed.
        Ui.Post(Sub() F14.Button6.PerformClick())
        Assert.Equal("Total possible acceptors found: 1", Ui.Answer())
        Ui.Finish()
        Assert.True(Ui.Run(Function() MyProject.Forms.Form2.Visible AndAlso MyProject.Forms.Form2.ListBox4.Items.Contains("REC_1")))
        Ui.Post(Sub() F14.Button7.PerformClick())
        Assert.StartsWith("Total possible acceptors found", Ui.Answer())
        Ui.Finish()
        ' has_done_autotrecs is cleared and the windows are hidden, so the shared default forms do
        ' not carry this run into the next test.
        Ui.Run(Sub()
                   F14.has_done_autotrecs = False
                   MyProject.Forms.Form2.Hide()
                   F14.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub Failed_clustering_stops_the_pipeline_after_the_first_results()
        Dim outdir As String = GiveFiles("pipeline_failed")
        ' Without the stubs folder on PATH, usearch is not found and no centroids are written.
        Dim path_before As String = Environment.GetEnvironmentVariable("PATH")
        ' PATH is split on ':' and each entry ending in "stubs" is dropped.
        Environment.SetEnvironmentVariable("PATH", String.Join(":", path_before.Split(":"c).Where(Function(p) Not p.EndsWith("stubs"))))
        Try
            Ui.Run(Sub() F14.Button5.PerformClick())
            Dim said As New List(Of String)
            ' Answers are read, up to 30 seconds each, until none comes or the centroids message
            ' appears; the Finally block puts PATH back even when an assertion fails.
            Do
                said.Add(Ui.Answer(seconds:=30))
            Loop Until said.Last Is Nothing OrElse said.Last.StartsWith("Centroids file was not found")
            Assert.True(said.Contains("File saved"), String.Join(" | ", said))
        Finally
            Environment.SetEnvironmentVariable("PATH", path_before)
        End Try
        Assert.True(File.Exists(Path.Combine(outdir, "results_before_clustering.txt")))
        Assert.False(File.Exists(Path.Combine(outdir, "results_after_clustering.txt")))
        ' The first two steps' labels end green, the third DarkOrange and the last two stay black.
        Assert.Equal({Color.Green, Color.Green, Color.DarkOrange, Color.Black, Color.Black},
                     Ui.Run(Function() {F14.Label7, F14.Label8, F14.Label9, F14.Label10, F14.Label11}.Select(Function(l) l.ForeColor).ToArray))
        Assert.False(Ui.Run(Function() F14.Button6.Enabled Or F14.Button7.Enabled))
        ' The pipeline flags are reset and Form1 is hidden as well, since this run leaves it
        ' shown.
        Ui.Run(Sub()
                   F14.autotrecs = False
                   F14.is_doing_autotrecs = False
                   MyProject.Forms.Form1.Hide()
                   MyProject.Forms.Form2.Hide()
                   F14.Hide()
               End Sub)
    End Sub
End Class
