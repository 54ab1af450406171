''' <summary>
''' Checks two things of the main window. Its profile list shows only the .ini files in the projects
''' folder, named without the extension. Disposing each hidden dialog the way a finalizer does, with
''' Dispose(False) on a thread of its own, must leave the My.Forms field behind the main window's
''' default instance still Nothing. Any exception on that thread, a failed assertion included, is
''' caught there and asserted on the test thread after Join.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Sub ListsTheProfilesInProjectsByName()
        Run(Sub()
                Profiles("shop", "http://www.example.com", "blog", "http://www.example.com/blog")
                File.WriteAllText(Path.Combine(Projects, "notes.txt"), "")
                Dim main = MainWindow()
                Assert.Equal({"blog", "shop"}, main.ProfileComboBox.Items.Cast(Of String)().OrderBy(Function(n) n))
            End Sub)
    End Sub

    ' At exit Mono finalizes the hidden dialogs: Dispose(False) on a thread without a main window.
    <Fact>
    Sub AFinalizedDialogMakesNoMainWindow()
        Run(Sub()
                For Each dialog As Form In {New RankTracker.frmnewprofile, New RankTracker.frmeditprofile, New RankTracker.frmproxy}
                    Dim failure As Exception = Nothing
                    Dim finalizer As New Threading.Thread(
                        Sub()
                            Try
                                GetType(Form).GetMethod("Dispose", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dialog, {False})
                                Assert.Null(My.MyProject.Forms.GetType().GetField("m_RankTracker_frmmain").GetValue(My.MyProject.Forms))
                            Catch ex As Exception
                                failure = ex
                            End Try
                        End Sub)
                    finalizer.Start()
                    finalizer.Join()
                    Assert.Null(failure)
                Next
            End Sub)
    End Sub
End Class
