Imports WindowsApplication1.My

''' <summary>The program's own start, its start window and the windows that carry resources.</summary>
Public Class StartTests
    <Fact>
    Public Sub Start_window_opens_the_main_menu_and_windows_with_resources()
        Ui.Start()
        Assert.True(Ui.Run(Function() MyProject.Forms.Form15.Visible))
        Ui.Run(Sub() MyProject.Forms.Form15.Button2.PerformClick())
        Assert.True(Ui.Run(Function() MyProject.Forms.Form8.Visible AndAlso Not MyProject.Forms.Form15.Visible))
        Ui.Run(Sub()
                   MyProject.Forms.Form7.Show()
                   MyProject.Forms.Form18.Show()
               End Sub)
        Assert.True(Ui.Run(Function() MyProject.Forms.Form7.Visible AndAlso MyProject.Forms.Form18.Icon IsNot Nothing AndAlso MyProject.Forms.Form8.PictureBox1.Image IsNot Nothing))
        Ui.Run(Sub()
                   MyProject.Forms.Form7.Hide()
                   MyProject.Forms.Form18.Hide()
               End Sub)
    End Sub
End Class
