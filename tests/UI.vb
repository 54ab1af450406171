' Helpers that let a test use the program as a person would: the forms on a thread of their own,
' the program's own default instances, and answers to the modal boxes and file dialogs.
Imports System.Net
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module UI
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly Projects As String = Path.Combine(Folder, "projects")
    ' The stand-in search server, reached as the start command's http_proxy reaches it.
    Public ReadOnly Server As New SearchServer(0)
    ' The texts of the message boxes answered so far in the running test.
    Public Messages As New List(Of String)

    ' Runs a test on a new STA thread, where the program's default forms are made anew, and
    ' closes them afterwards without the questions about unsaved results.
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", Server.Port)
                ' The update check leaves its answer open, which holds one connection a window: the
                ' program opens one window a run, the tests many.
                ServicePointManager.FindServicePoint(New Uri("http://updates.example/"), WebRequest.DefaultWebProxy).ConnectionLimit = 1000
                ' The start command's settings (stubs/App.exe.config): Yahoo and Bing through the proxy.
                My.MySettings.Default("YahooSearchAddress") = "http://ro.search.yahoo.com/search?p="
                My.MySettings.Default("BingSearchAddress") = "http://www.bing.com/search?q="
                Messages.Clear()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
                For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    Dim main = TryCast(form, RankTracker.frmmain)
                    If main IsNot Nothing Then main.SaveButton.Enabled = False
                    form.Dispose()
                Next
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ' Empties projects and writes the given profiles: name, then the file's lines.
    Sub Profiles(ByVal ParamArray files As String())
        If Directory.Exists(Projects) Then Directory.Delete(Projects, True)
        Directory.CreateDirectory(Projects)
        For i As Integer = 0 To files.Length - 1 Step 2
            File.WriteAllText(Path.Combine(Projects, files(i) & ".ini"), files(i + 1).Replace("|", vbCrLf) & vbCrLf)
        Next
    End Sub

    ' The main window as the program makes it, shown.
    Function MainWindow() As RankTracker.frmmain
        Dim main As RankTracker.frmmain = My.MyProject.Forms.RankTracker_frmmain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ' Chooses a profile in the main window's list, as a click would.
    Sub Choose(ByVal main As RankTracker.frmmain, ByVal profile As String)
        main.ProfileComboBox.SelectedItem = profile
    End Sub

    ' Pumps the window messages until the condition holds, or fails after the given seconds.
    Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Throw New TimeoutException("The program did not get there in time.")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ' Answers the message boxes that the program shows from now on with the button of that
    ' result, keeping their texts in Messages, until the timer returned is stopped.
    Function Answer(ByVal result As DialogResult) As Windows.Forms.Timer
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                        Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                        box.DialogResult = result
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    ' Answers the next file dialog with the path, or cancels it when the path is Nothing.
    Sub AnswerFile(ByVal dialog As FileDialog, ByVal path As String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
        AddHandler timer.Tick,
            Sub()
                Dim nameBox As ComboBox = field("fileNameComboBox")
                If Not nameBox.Visible Then Return
                timer.Stop()
                nameBox.Text = path
                CType(field(If(path Is Nothing, "cancelButton", "openSaveButton")), Button).PerformClick()
            End Sub
        timer.Start()
    End Sub
End Module
