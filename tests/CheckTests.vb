Imports System.Net
Imports RankTracker

Public Class CheckTests
    ' Substring matching for www.example.com; a Google Top of 5 and a Bing Top of 1 from earlier checks.
    Friend Const Shop As String = "http://www.example.com|http://www.google.com|lang_en|False|running shoes|0|5|0|0|0|0|hiking boots|0|0|0|0|0|1"
    ' Shop as Save writes it after a check: the address with its slash, then each keyword's Current and Top.
    Friend Const Checked As String = "http://www.example.com/|http://www.google.com|lang_en|False|running shoes|2|2|3|3|2|2|hiking boots|2|2|2|2|0|1"

    ''' <summary>
    ''' Chooses the profile, presses Start and pumps messages until the button reads "Start
    ''' Checking" again, which the tests take as the end of the check; WaitFor fails the test after
    ''' 20 seconds.
    ''' </summary>
    Shared Sub Check(ByVal main As frmmain, ByVal profile As String)
        Choose(main, profile)
        main.StartButton.PerformClick()
        WaitFor(Function() main.StartButton.Text = "Start Checking")
    End Sub

    <Fact>
    Sub CheckWritesEachEnginesPositionAndKeepsTheBestTop()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                Check(main, "shop")
                ' Grid columns run keyword, then realtime, previous and top for Google, Yahoo and
                ' Bing. Google's top was 5 and the check finds 2, so the kept top becomes 2; Yahoo
                ' had no top (0), so its first position 3 becomes the top.
                Assert.Equal("running shoes|2|0|2|3|0|3|2|0|2", ProfileTests.Row(main, 0))
                ' Bing finds nothing here (0), yet the earlier top of 1 stays, so a 0 never
                ' replaces a top.
                Assert.Equal("hiking boots|2|0|2|2|0|2|0|0|1", ProfileTests.Row(main, 1))
                ' A finished check leaves unsaved results, so Save is enabled.
                Assert.True(main.SaveButton.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub ExactMatchingNeedsTheWholeAddress()
        Run(Sub()
                ' Shop holds the word False only once, as the exact-match flag, so this turns
                ' exact matching on.
                Profiles("shop", Shop.Replace("False", "True"))
                Dim main = MainWindow()
                Check(main, "shop")
                ' With exact matching Yahoo's result for this keyword no longer counts, while
                ' Google and Bing still give 2.
                Assert.Equal("running shoes|2|0|2|0|0|0|2|0|2", ProfileTests.Row(main, 0))
                ' No engine's result matches exactly here, and Bing's earlier top of 1 is still
                ' kept.
                Assert.Equal("hiking boots|0|0|0|0|0|0|0|0|1", ProfileTests.Row(main, 1))
            End Sub)
    End Sub

    <Fact>
    Sub HttpsResultsAndKeywordsWithAnAmpersandAreRanked()
        Run(Sub()
                ' The site has no scheme and the keyword holds an ampersand; the search server
                ' splits its query on &, so the keyword reaches it whole only when escaped.
                Profiles("tents", "www.example.com|http://www.google.com|lang_en|False|tents & tarps|0|0|0|0|0|0")
                Dim main = MainWindow()
                Check(main, "tents")
                Assert.Equal("tents & tarps|1|0|1|1|0|1|1|0|1", ProfileTests.Row(main, 0))
            End Sub)
    End Sub

    <Fact>
    Sub ACheckThatCannotReachTheEnginesEndsWithNoPositions()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                ' Nothing listens on port 1, so every request fails at once.
                WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", 1)
                ' Stands in for the Stop click that a window busy retrying cannot take.
                Dim stopped As Boolean = False
                ' Fires once after 15 seconds on a pool thread and sets the private stop flag by
                ' reflection; it must not fire, so the check has to give up on its own before
                ' then.
                Dim stopper As New System.Threading.Timer(
                    Sub()
                        stopped = True
                        GetType(frmmain).GetField("stopRequested", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(main, True)
                    End Sub, Nothing, 15000, -1)
                Check(main, "shop")
                stopper.Dispose()
                Assert.False(stopped)
                ' Failed requests leave every realtime position at 0 and keep Google's earlier top
                ' of 5.
                Assert.Equal("running shoes|0|0|5|0|0|0|0|0|0", ProfileTests.Row(main, 0))
            End Sub)
    End Sub

    <Fact>
    Sub StopEndsTheCheckEarly()
        Run(Sub()
                ' Three keywords, so a stop after the first one leaves the last one unchecked.
                Profiles("shop", "http://www.example.com|http://www.google.com|lang_en|False|hiking boots|0|0|0|0|0|0|cheap|0|0|0|0|0|0|running shoes|0|0|0|0|0|0")
                Dim main = MainWindow()
                Choose(main, "shop")
                main.StartButton.PerformClick()
                ' The first Google position shows the check is running; the second click on the
                ' same button then stops it.
                WaitFor(Function() CInt(main.ResultsGrid.Rows(0).Cells(1).Value) <> 0)
                main.StartButton.PerformClick()
                WaitFor(Function() main.StartButton.Text = "Start Checking")
                ' The third keyword was never searched, so all its positions stay 0.
                Assert.Equal("running shoes|0|0|0|0|0|0|0|0|0", ProfileTests.Row(main, 2))
                Assert.True(main.SaveButton.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub HumanEmulationTakesTheDelayFromTheSecondsGiven()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                Choose(main, "shop")
                main.HumanEmulationCheckBox.Checked = True
                ' Min and max both 3 seconds leave a single possible delay: 3 × 1000 = 3000 ms for
                ' the search timer.
                main.MinTextBox.Text = "3"
                main.MaxTextBox.Text = "3"
                main.StartButton.PerformClick()
                WaitFor(Function() CInt(main.ResultsGrid.Rows(0).Cells(1).Value) <> 0)
                Assert.Equal(3000, main.SearchTimer.Interval)
            End Sub)
    End Sub

    <Fact>
    Sub ProxyManagerAddsTheProxiesThatTheCheckGoesThrough()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                main.ProxyButton.PerformClick()
                Dim proxy As frmproxy = My.MyProject.Forms.frmproxy
                ' One line with host and port and one without a port; only the first is counted,
                ' as "1 proxy added" shows.
                proxy.ProxyTextBox.Text = "127.0.0.1:" & Server.Port & vbCrLf & "no port here"
                proxy.ProxyOkButton.PerformClick()
                Assert.Equal("1 proxy added", main.MinLabel.Text)
                Assert.True(main.Enabled)
                ' With the default proxy cleared, the search server is reachable only through the
                ' proxy the manager added, so the same positions as in the first test show the
                ' check used it.
                WebRequest.DefaultWebProxy = Nothing
                Check(main, "shop")
                Assert.Equal("running shoes|2|0|2|3|0|3|2|0|2", ProfileTests.Row(main, 0))
            End Sub)
    End Sub

    <Fact>
    Sub SaveWritesTheCheckThatTheNextLoadShowsAsPrev()
        Run(Sub()
                ' Two profiles, so choosing blog and then shop again reloads shop from its file.
                Profiles("shop", Shop, "blog", Shop)
                Dim main = MainWindow()
                Check(main, "shop")
                main.SaveButton.PerformClick()
                ' Save writes the address with a trailing slash and each keyword's new Current and
                ' Top.
                Assert.Equal(Checked, ProfileTests.Lines("shop"))
                Choose(main, "blog")
                Choose(main, "shop")
                ' After the reload the saved Current becomes Previous (Google 2, Yahoo 3, Bing 2),
                ' realtime is back to 0 and nothing is unsaved.
                Assert.Equal("running shoes|0|2|2|0|3|3|0|2|2", ProfileTests.Row(main, 0))
                Assert.False(main.SaveButton.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub CopyWritesTheGridAsTabSeparatedTextAndCancelWritesNothing()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                Choose(main, "shop")
                Dim copy As String = Path.Combine(Folder, "copy.xls")
                ' Deleted first, so only this Save As can create the file.
                File.Delete(copy)
                AnswerFile(main.SaveDialog, copy)
                main.SaveAsButton.PerformClick()
                Dim lines As String() = File.ReadAllLines(copy)
                Assert.Equal("Keyword	Google realtime position	Google previous position	Google top position	Yahoo realtime position	Yahoo previous position	Yahoo top position	Bing realtime position	Bing previous position	Bing top position", lines(0))
                Assert.Equal("running shoes	0	0	5	0	0	0	0	0	0", lines(1))
                Assert.Equal("hiking boots	0	0	0	0	0	0	0	0	1", lines(2))
                File.Delete(copy)
                ' Any message box from here on is answered and recorded, so an empty Messages
                ' proves that cancelling shows none.
                Answer(DialogResult.OK)
                AnswerFile(main.SaveDialog, Nothing)
                main.SaveAsButton.PerformClick()
                Assert.Empty(Messages)
                Assert.False(File.Exists(copy))
            End Sub)
    End Sub
End Class
