Imports WindowsApplication1.My

''' <summary>The program's own start, its start window and the windows that carry resources.</summary>
Public Class StartTests
    <Fact>
    Public Sub Start_window_buttons_open_their_windows()
        ' Start runs the program's Main once; StartWindow is the type name of the first form whose
        ' handle existed, so this checks which window the program opened first.
        Ui.Start()
        Assert.Equal("Form15", Ui.StartWindow)
        Ui.Run(Sub() MyProject.Forms.Form15.Show())
        Ui.Run(Sub()
                   MyProject.Forms.Form15.Button1.PerformClick()
                   MyProject.Forms.Form15.Button3.PerformClick()
               End Sub)
        ' The click steps above ran to their end before this check, since Run waits for each step
        ' on the UI thread.
        Assert.True(Ui.Run(Function() MyProject.Forms.Form14.Visible AndAlso MyProject.Forms.Form18.Visible AndAlso MyProject.Forms.Form18.Icon IsNot Nothing))
        Ui.Run(Sub()
                   MyProject.Forms.Form14.Hide()
                   MyProject.Forms.Form18.Hide()
                   MyProject.Forms.Form15.Button2.PerformClick()
               End Sub)
        ' Clicking Button2 should leave Form15 hidden and show Form8 with its picture loaded.
        Assert.True(Ui.Run(Function() MyProject.Forms.Form8.Visible AndAlso Not MyProject.Forms.Form15.Visible AndAlso MyProject.Forms.Form8.PictureBox1.Image IsNot Nothing))
        Ui.Run(Sub() MyProject.Forms.Form7.Show())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form7.Visible AndAlso MyProject.Forms.Form7.Icon IsNot Nothing))
        Ui.Run(Sub() MyProject.Forms.Form7.Hide())
    End Sub
End Class
