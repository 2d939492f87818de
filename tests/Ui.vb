Imports System.Reflection
Imports System.Threading
Imports WindowsApplication1.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as a user starts it (its own Main, on a UI thread of its own, in a
''' working folder that holds the tool stand-ins), and lets the tests act on its windows there.
''' Default form instances belong to the UI thread, so every look at a form goes through Run.
''' </summary>
Public Module Ui
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), "..", "..", "..", ".."))
    Public ReadOnly Data As String = Path.Combine(Root, "tests", "data")
    Public Work As String
    ''' <summary>The window that the program's start brought up first.</summary>
    Public StartWindow As String
    Private ui_thread As Thread
    Private anchor As Control

    Public Sub Start()
        If ui_thread IsNot Nothing Then Return
        Work = Path.Combine(Path.GetTempPath(), "app-tests-" & Process.GetCurrentProcess.Id)
        Directory.CreateDirectory(Work)
        Dim stubs As String = Path.Combine(Root, "stubs")
        For Each f In {"muscle.exe", "blastn.exe", "makeblastdb.exe"}
            File.Copy(Path.Combine(stubs, f), Path.Combine(Work, f), True)
        Next
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.CurrentDirectory = Work
        ui_thread = New Thread(Sub() WindowsApplication1.My.MyApplication.Main(New String() {}))
        ui_thread.SetApartmentState(ApartmentState.STA)
        ui_thread.IsBackground = True
        ui_thread.Start()
        Dim until As Date = Now.AddSeconds(60)
        While anchor Is Nothing
            If Now > until Then Throw New TimeoutException("the start window did not come up")
            Thread.Sleep(100)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                If f.IsHandleCreated Then anchor = f
            Next
        End While
        StartWindow = anchor.GetType.Name
    End Sub

    ''' <summary>Runs f on the UI thread and waits for its result.</summary>
    Public Function Run(Of T)(f As Func(Of T)) As T
        Start()
        If Not anchor.InvokeRequired Then Return f()
        Dim r As IAsyncResult = anchor.BeginInvoke(f)
        Ended(r)
        Return CType(anchor.EndInvoke(r), T)
    End Function

    Public Sub Run(a As Action)
        Start()
        If Not anchor.InvokeRequired Then a() : Return
        Dim r As IAsyncResult = anchor.BeginInvoke(a)
        Ended(r)
        anchor.EndInvoke(r)
    End Sub

    ''' <summary>
    ''' A step that has not ended in a minute waits on a message box that the test did not expect:
    ''' the box is answered so that the run goes on, and the test fails with its text.
    ''' </summary>
    Private Sub Ended(r As IAsyncResult)
        If r.AsyncWaitHandle.WaitOne(60000) Then Return
        If answering Then Throw New TimeoutException("the program does not answer")
        answering = True
        Try
            Throw New TimeoutException("the step did not end; message: " & Answer(seconds:=1))
        Finally
            answering = False
        End Try
    End Sub
    Private answering As Boolean

    ''' <summary>
    ''' Starts a on the UI thread without waiting: for a step that opens a modal dialog. It first
    ''' lets the step posted before end, so that no step runs inside a dialog that is closing.
    ''' </summary>
    Public Sub Post(a As Action)
        Start()
        Finish()
        posted_done.Reset()
        anchor.BeginInvoke(Sub()
                               Try
                                   a()
                               Catch ex As Exception
                                   posted_error = ex
                               Finally
                                   posted_done.Set()
                               End Try
                           End Sub)
    End Sub
    Private posted_error As Exception
    Private ReadOnly posted_done As New ManualResetEventSlim(True)

    ''' <summary>Waits for the step posted last to end, and fails with its exception.</summary>
    Public Sub Finish(Optional seconds As Integer = 120)
        If Not posted_done.Wait(seconds * 1000) Then Throw New TimeoutException("a posted step did not end")
        Failed()
    End Sub

    Private Sub Failed()
        If posted_error Is Nothing Then Return
        Dim ex As Exception = posted_error
        posted_error = Nothing
        Throw New Exception("a posted step failed", ex)
    End Sub

    ''' <summary>Lets the UI thread handle what is queued (Invoke returns only after it ran).</summary>
    Public Sub Settle()
        Run(Sub() Application.DoEvents())
    End Sub

    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 120) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Now < until
            Failed()
            If Run(cond) Then Return True
            Thread.Sleep(200)
        End While
        Return False
    End Function

    Private Function OpenDialog(typename As String, seconds As Integer) As Form
        Dim found As Form = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType.Name = typename AndAlso f.Visible)
                    Return found IsNot Nothing
                End Function, seconds)
        Return found
    End Function

    Private Function Field(o As Object, name As String) As Object
        Dim t As Type = o.GetType
        While t IsNot Nothing
            Dim fi = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Waits for a message box, answers it with the button whose text starts with button (OK, Yes,
    ''' No...) and returns its text; Nothing when none came.
    ''' </summary>
    Public Function Answer(Optional button As String = "OK", Optional seconds As Integer = 120) As String
        Dim box As Form = OpenDialog("MessageBoxForm", seconds)
        If box Is Nothing Then Return Nothing
        Dim said As String = Run(Function()
                       Dim text As String = CStr(Field(box, "msgbox_text"))
                       For Each b As Button In CType(Field(box, "buttons"), Button())
                           If b IsNot Nothing AndAlso b.Text.Replace("&", "").StartsWith(button, StringComparison.OrdinalIgnoreCase) Then b.PerformClick() : Return text
                       Next
                       box.Close()
                       Return text
                   End Function)
        ' The step that showed the box goes on after the box's loop has ended: the test's next look
        ' waits for that step to end or to show its next dialog.
        WaitFor(Function() posted_done.IsSet OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f IsNot box AndAlso f.Visible AndAlso (f.GetType.Name = "MessageBoxForm" OrElse f.GetType.Name = "DialogForm")), 5)
        Return said
    End Function

    ''' <summary>Waits for a file dialog and gives it path (Nothing: Cancel).</summary>
    Public Sub ChooseFile(filepath As String, Optional seconds As Integer = 60)
        Dim dlg As Form = OpenDialog("DialogForm", seconds)
        If dlg Is Nothing Then Throw New TimeoutException("no file dialog came up")
        ' Mono's file view makes thumbnails of the images of its folder on a thread that holds a lock
        ' while it waits for the UI thread, and closing the dialog takes that lock on the UI thread:
        ' the thumbnails are stopped from here first, as they are when a user is slower than a test.
        Dim view As Object = Field(Field(dlg, "owner"), "mwfFileView")
        If view IsNot Nothing Then
            Dim listed As Date = Now.AddSeconds(2)
            While Field(view, "thumbCreator") Is Nothing And Now < listed
                Thread.Sleep(50)
            End While
            view.GetType.GetMethod("StopThumbnailCreation", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(view, Nothing)
        End If
        Run(Sub()
                Dim owner As Object = Field(dlg, "owner")
                If filepath Is Nothing Then CType(Field(owner, "cancelButton"), Button).PerformClick() : Return
                If TypeOf owner Is FolderBrowserDialog Then
                    owner.SelectedPath = filepath
                    dlg.DialogResult = DialogResult.OK
                    Return
                End If
                CType(Field(owner, "fileNameComboBox"), ComboBox).Text = filepath
                CType(Field(owner, "openSaveButton"), Button).PerformClick()
            End Sub)
        ' A file dialog opened again before this one is gone returns at once without showing.
        WaitFor(Function() Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "DialogForm"), 10)
    End Sub

    ''' <summary>Shows the main menu as Manual Analysis does.</summary>
    Public Sub OpenMenu()
        Run(Sub()
                If MyProject.Forms.Form15.Visible Then MyProject.Forms.Form15.Button2.PerformClick()
                MyProject.Forms.Form8.Show()
            End Sub)
    End Sub

    ''' <summary>
    ''' Blast on Form1 with the parameters of the runs the issues give (Window 200, Step 100,
    ''' e-value 10, gap 5/2, penalty -3, reward 2, word size 11) and this threshold.
    ''' </summary>
    Public Sub Blast(Optional threshold As String = "3")
        Run(Sub()
                Dim f = MyProject.Forms.Form1
                f.TextBox1.Text = "200" : f.TextBox2.Text = "100" : f.TextBox3.Text = "10"
                f.TextBox4.Text = "5" : f.TextBox5.Text = "2" : f.TextBox6.Text = "-3"
                f.TextBox7.Text = "2" : f.TextBox8.Text = "11" : f.TextBox9.Text = threshold
                f.Button9.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Copies a file of tests/data into the working folder and gives its full path.</summary>
    Public Function Copy(name As String) As String
        Start()
        Dim target As String = Path.Combine(Work, name)
        File.Copy(Path.Combine(Data, name), target, True)
        Return target
    End Function
End Module
