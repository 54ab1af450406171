''' <summary>
''' Drives the update check that the main window makes when it opens. Announce writes version.txt
''' into the test folder, which is also the base directory that the in-process search server reads
''' it from. It then runs the body through Run and deletes the file in every case; with no file the
''' server announces 120, which the program is expected not to treat as newer. For 121 the window
''' asks, and Yes closes it and starts updater.exe, whose log then holds the argument semirelease.
''' With updater.exe moved away for the test and moved back in a Finally, Yes gives a second message
''' saying the updater cannot be found, and the window stays open. Closing after a check with
''' unsaved results asks first: Yes saves the results in the form of CheckTests.Checked, while
''' Cancel still closes the window and leaves the file as it was.
''' </summary>
Public Class UpdateTests
    Shared ReadOnly Version As String = Path.Combine(Folder, "version.txt")
    Shared ReadOnly Updater As String = Path.Combine(Folder, "updater.exe")
    Shared ReadOnly UpdaterLog As String = Path.Combine(Folder, "updater.log")

    ' Runs the test while the stand-in server announces the version number.
    Shared Sub Announce(ByVal number As String, ByVal body As Action)
        File.WriteAllText(Version, number)
        Try
            Run(body)
        Finally
            File.Delete(Version)
        End Try
    End Sub

    <Fact>
    Sub ANewerVersionAsksAndYesRunsTheUpdaterAndCloses()
        File.Delete(UpdaterLog)
        Announce("121", Sub()
                            Profiles()
                            Answer(DialogResult.Yes)
                            Dim main = MainWindow()
                            WaitFor(Function() main.IsDisposed)
                            Assert.StartsWith("Found a newer version", Assert.Single(Messages))
                            WaitFor(Function() File.Exists(UpdaterLog) AndAlso New FileInfo(UpdaterLog).Length > 0)
                            Assert.Equal("semirelease", File.ReadAllText(UpdaterLog))
                        End Sub)
    End Sub

    <Fact>
    Sub YesWithoutTheUpdaterSaysItCannotBeFound()
        File.Move(Updater, Updater & ".away")
        Try
            Announce("121", Sub()
                                Profiles()
                                Answer(DialogResult.Yes)
                                Dim main = MainWindow()
                                WaitFor(Function() Messages.Count = 2)
                                Assert.Equal("I can't find the updater program! Please contact support to solve the problem.", Messages(1))
                                Assert.False(main.IsDisposed)
                            End Sub)
        Finally
            File.Move(Updater & ".away", Updater)
        End Try
    End Sub

    <Fact>
    Sub AVersionThatIsNotNewerAsksNothing()
        Run(Sub()
                Profiles()
                Answer(DialogResult.Yes)
                Dim main = MainWindow()
                WaitFor(Function() Not main.UpdateTimer.Enabled)
                Assert.Empty(Messages)
                Assert.False(main.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Sub ClosingWithUnsavedResultsAsksAndYesSavesThemAndCancelLetsGo()
        Run(Sub()
                Profiles("shop", CheckTests.Shop)
                Dim main = MainWindow()
                CheckTests.Check(main, "shop")
                Dim yes = Answer(DialogResult.Yes)
                main.Close()
                WaitFor(Function() main.IsDisposed)
                Assert.Equal({"Are you sure you want to close the Rank Tracking module without saving first?"}, Messages)
                Assert.Equal(CheckTests.Checked, ProfileTests.Lines("shop"))
                ' Cancel cannot keep the window, which closes whatever is answered: it is let go unsaved.
                yes.Stop()
                Profiles("shop", CheckTests.Shop)
                main = MainWindow()
                CheckTests.Check(main, "shop")
                Answer(DialogResult.Cancel)
                main.Close()
                WaitFor(Function() main.IsDisposed)
                Assert.Equal(CheckTests.Shop, ProfileTests.Lines("shop"))
            End Sub)
    End Sub
End Class
