Imports System.IO

Namespace WindowsApplication1
Public Class frmmain
    ''' <summary>
    ''' Request timeout in milliseconds, set to 100000 (100 seconds) when the form loads. Only the
    ''' Google and Bing searches apply it, and only when they go through a proxy.
    ''' </summary>
    Dim requesttimeout As Integer
    ''' <summary>
    ''' proxyserver and proxyport are parallel lists: the host at one index pairs with the port at
    ''' the same index. When proxyserver is empty, every search connects directly.
    ''' </summary>
    Public proxyserver As New ArrayList
    Public proxyport As New ArrayList
    ''' <summary>
    ''' Queue of the profile's keywords, in the same order as the grid rows. Each timer tick checks
    ''' the keyword at index 0 and then removes it.
    ''' </summary>
    Dim keywords As New ArrayList

    ''' <summary>
    ''' Grid row that receives the current tick's results. It is reset to 0 on Start and incremented
    ''' once per tick, so it stays in step with the keywords queue only while both keep the same
    ''' order.
    ''' </summary>
    Dim keywordnumber As Integer
    ''' <summary>
    ''' Set to True by Stop. The retry loops in the three search functions test it to give up
    ''' instead of retrying a failed download forever.
    ''' </summary>
    Dim scancompleted As Boolean
    ''' <summary>
    ''' Lower and upper bounds, in milliseconds, for the random interval between timer ticks.
    ''' </summary>
    Dim delay As Integer
    Dim maxdelay As Integer
    ''' <summary>
    ''' Text identifying the tracked site, read from the profile's first line. It gets the same
    ''' trailing-slash normalisation that each search result gets before the two are compared.
    ''' </summary>
    Dim searchkeyword As String
    ''' <summary>
    ''' Search domain read from the profile's second line. It is used as the start of the Google
    ''' search URL.
    ''' </summary>
    Dim google As String
    ''' <summary>
    ''' Language code read from the profile's third line. It is sent as the hl query parameter.
    ''' </summary>
    Dim language As String

    ''' <summary>
    ''' True compares each result to searchkeyword as a whole string. False accepts any result that
    ''' contains searchkeyword.
    ''' </summary>
    Dim exactmatch As Boolean

    ''' <summary>
    ''' Random.Next includes Min and excludes Max, so GetRandom(1000, 2000) returns a value from
    ''' 1000 to 1999. A new generator is seeded from the clock on every call.
    ''' </summary>
    Public Function GetRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer
        Dim Generator As System.Random = New System.Random()
        Return Generator.Next(Min, Max)
    End Function

    ''' <summary>
    ''' Downloads one results page for the keyword and cuts out the quoted value after each "&lt;h3"
    ''' tag. It makes each value an absolute link and keeps those that pass the filter below. The
    ''' result is an ArrayList returned as Object, and the timer tick reads it by index.
    ''' </summary>
    Public Function GoogleSearchAdvanced(ByVal whattosearchfor)
        Dim downloadstring As String
        Dim host As String
        Dim basehost As String

        Dim done As Boolean
        Dim searchoptions As String = ""
        Dim parsedresults As New ArrayList()

        Dim connected As Boolean

        Dim proxies As Integer
        Dim randomproxy As Integer


        ' searchoptions is always empty here, so the URL ends with the hl parameter. The keyword
        ' is escaped into the query string.
        Dim googleurl As String = "http://www." & google & "/search?q=" & Uri.EscapeDataString(whattosearchfor) & "&num=100&hl=" & language & "" & searchoptions & ""

        connected = False
        ' Any exception is swallowed and the download is tried again at once, with a freshly
        ' chosen proxy, once for each proxy in the list. When those tries are spent, or
        ' scancompleted is True, a list holding one empty string is returned.
        Dim tries As Integer = 0
        Do
            Try
                proxies = proxyserver.Count
                ' Rnd() is in [0, 1), so the product floors to an index from 0 to Count - 1. For
                ' example, with 3 proxies and Rnd() = 0.7, the index is Floor(2.1) = 2. With no
                ' proxies, the index is 0 and goes unused.
                randomproxy = Math.Floor(Rnd() * proxies)
                If proxies <> 0 Then

                    Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(googleurl)
                    Dim p As New System.Net.WebProxy(proxyserver.Item(randomproxy).ToString, Convert.ToInt32(proxyport.Item(randomproxy)))


                    ' The direct branch below never sets a timeout, so it keeps the WebRequest
                    ' default.
                    request.Timeout = requesttimeout

                    request.Proxy = p

                    Dim response As System.Net.WebResponse = request.GetResponse()
                    Dim responsestream As IO.Stream = response.GetResponseStream()
                    Dim myreader As New StreamReader(responsestream)
                    downloadstring = myreader.ReadToEnd
                    ' ResponseUri is the address after any redirect, so relative links are
                    ' resolved against the host that actually answered. host has no trailing slash
                    ' and is used for paths starting with "/". basehost has one and is used for
                    ' bare relative links.
                    host = "http://" & response.ResponseUri.Host.ToString
                    basehost = "http://" & response.ResponseUri.Host.ToString() & "/"
                    response.Close()

                Else
                    Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(googleurl)
                    Dim response As System.Net.WebResponse = request.GetResponse()
                    Dim responsestream As IO.Stream = response.GetResponseStream()
                    Dim myreader As New StreamReader(responsestream)
                    downloadstring = myreader.ReadToEnd
                    host = "http://" & response.ResponseUri.Host.ToString
                    basehost = "http://" & response.ResponseUri.Host.ToString() & "/"
                    response.Close()

                End If
                connected = True
            Catch

                tries += 1
                If scancompleted = True Or tries > proxyserver.Count Then
                    Dim x As ArrayList = New ArrayList()
                    x.Add(String.Empty)
                    Return x
                End If


            End Try
        Loop Until connected = True


        Dim result As New ArrayList
        ' Removes the bold ellipsis markup before scanning, so it cannot appear inside an
        ' extracted value.
        downloadstring = downloadstring.Replace("<b>...</b>", String.Empty)
        done = downloadstring.IndexOf("<h3") = -1
        ' Each pass finds the next "<h3", skips 8 characters past its start, and takes the text up
        ' to the next double quote as one link. For example, with "<h3" at index 100, the cut
        ' starts at 108. If the next quote is 20 characters further on, the link is those 20
        ' characters.
        Do Until done = True
            Dim h4 As Integer = downloadstring.IndexOf("<h3") + 8
            Dim titlestringcut As String = downloadstring.Substring(h4, downloadstring.Length - h4)
            downloadstring = titlestringcut

            Dim titlestringmargin As Integer = titlestringcut.IndexOf(ControlChars.Quote)
            If titlestringmargin = -1 Then Exit Do
            titlestringcut = titlestringcut.Substring(0, titlestringmargin)
            ' The remaining page now starts at that closing quote, so the next IndexOf finds a
            ' later "<h3".
            downloadstring = downloadstring.Substring(titlestringmargin, downloadstring.Length - titlestringmargin)

            If Microsoft.VisualBasic.Left(titlestringcut, 1) <> "?" Then
                If Microsoft.VisualBasic.Left(titlestringcut, 1) = "/" Then
                    titlestringcut = host & titlestringcut
                ElseIf StrComp(Microsoft.VisualBasic.Left(titlestringcut, 7), "http://", 1) <> 0 Then
                    If StrComp(Microsoft.VisualBasic.Left(titlestringcut, 3), "www", 1) = 0 Then
                        titlestringcut = "http://" & titlestringcut
                    Else
                        titlestringcut = basehost & titlestringcut
                    End If
                End If

                result.Add(titlestringcut)
            End If

            ' Parsing ends when no further "<h3" remains after the current position.
            If downloadstring.IndexOf("<h3") = -1 Then
                done = True
            End If

        Loop

        Dim x1 As Integer
        ' Keeps only links that contain none of "/intl/", "/groups?" and "/search?".
        ' VB's And evaluates every IndexOf call.
        For x1 = 0 To result.Count - 1
            Dim parse As String = result.Item(x1).ToString
            If parse.IndexOf("/groups?") = -1 And parse.IndexOf("/search?") = -1 And parse.IndexOf("/intl/") = -1 Then
                Dim stripposition As Integer
                stripposition = parse.IndexOf("<")
                If stripposition <> -1 Then
                    parse = Microsoft.VisualBasic.Left(parse, stripposition)
                End If
                parsedresults.Add(parse)
            End If
        Next

        Return parsedresults

    End Function

    ''' <summary>
    ''' Downloads up to 100 results for the keyword and cuts out the quoted value after each
    ''' "&lt;h3&gt;&lt;a". It applies the same retry, proxy choice and cancel rule as the Google
    ''' search, then filters the links.
    ''' </summary>
    Public Function YahooSearch(ByVal whattosearchfor)
        Dim baseurl As String = "http://search.yahoo.com/search?p=" & Uri.EscapeDataString(whattosearchfor) & "&n=100"
        Dim downloadstring As String

        Dim results As New ArrayList
        Dim done As Boolean
        Dim result As New ArrayList

        Dim connected As Boolean

        ' One WebClient is reused across retries. Its Proxy is replaced on each proxied attempt,
        ' and requesttimeout is not applied to it.
        Dim client As New System.Net.WebClient

        connected = False
        Dim tries As Integer = 0
        Do
            Try

                Dim proxies As Integer
                Dim randomproxy As Integer

                proxies = proxyserver.Count
                randomproxy = Math.Floor(Rnd() * proxies)

                If proxies <> 0 Then
                    Dim p As New System.Net.WebProxy(proxyserver.Item(randomproxy).ToString, Convert.ToInt32(proxyport.Item(randomproxy)))
                    client.Proxy = p
                    downloadstring = client.DownloadString(baseurl)
                Else
                    downloadstring = client.DownloadString(baseurl)
                End If
                connected = True

            Catch
                tries += 1
                If scancompleted = True Or tries > proxyserver.Count Then
                    Dim x As ArrayList = New ArrayList()
                    x.Add(String.Empty)
                    Return x
                End If

            End Try
        Loop Until connected = True

        done = downloadstring.IndexOf("<h3><a") = -1
        Do Until done = True
            ' 6 is the length of "<h3><a", so the cut starts right after that text. The value then
            ' runs up to the next double quote.
            Dim h2 As Integer = downloadstring.IndexOf("<h3><a") + 6
            Dim titlestringcut As String = downloadstring.Substring(h2, downloadstring.Length - h2)
            downloadstring = titlestringcut

            Dim titlestringmargin As Integer = titlestringcut.IndexOf(ControlChars.Quote)
            If titlestringmargin = -1 Then Exit Do
            titlestringcut = titlestringcut.Substring(0, titlestringmargin)
            downloadstring = downloadstring.Substring(titlestringmargin, downloadstring.Length - titlestringmargin)

            If Microsoft.VisualBasic.Left(titlestringcut, 1) <> "?" Then
                If StrComp(Microsoft.VisualBasic.Left(titlestringcut, 7), "http://", 1) <> 0 Then
                    If StrComp(Microsoft.VisualBasic.Left(titlestringcut, 3), "www", 1) = 0 Then
                        titlestringcut = "http://" & titlestringcut
                    End If
                End If
                result.Add(titlestringcut)
            End If

            If downloadstring.IndexOf("<h3><a") = -1 Then
                done = True
            End If

        Loop

        Dim x1 As Integer
        For x1 = 0 To result.Count - 1
            Dim parse As String = result.Item(x1).ToString

            ' Keeps only links that contain none of "/intl/", "/search?", "/p?" and "dir.yahoo.".
            If parse.IndexOf("/search?") = -1 And parse.IndexOf("/p?") = -1 And parse.IndexOf("dir.yahoo.") = -1 And parse.IndexOf("/intl/") = -1 Then
                results.Add(result.Item(x1).ToString)
            End If
        Next
        Return results

    End Function

    ''' <summary>
    ''' Bing version of the same download, retry and extract sequence. It starts at the first result
    ''' and resolves relative links against the host that answered.
    ''' </summary>
    Public Function BingSearch(ByVal whattosearchfor)
        Dim baseurl As String = "http://www.bing.com/search?q=" & Uri.EscapeDataString(whattosearchfor) & "&first=1"
        Dim downloadstring As String
        Dim responsehost As String
        Dim host As String

        Dim result As New ArrayList
        Dim done As Boolean
        Dim results As New ArrayList

        Dim connected As Boolean

        connected = False
        Dim tries As Integer = 0
        Do
            Try
                Dim proxies As Integer
                Dim randomproxy As Integer

                proxies = proxyserver.Count
                randomproxy = Math.Floor(Rnd() * proxies)


                If proxies <> 0 Then

                    ' Like the Google search, only the proxied branch sets requesttimeout; the
                    ' direct branch keeps the default.
                    Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(baseurl)
                    Dim p As New System.Net.WebProxy(proxyserver.Item(randomproxy).ToString, Convert.ToInt32(proxyport.Item(randomproxy)))


                    request.Timeout = requesttimeout

                    request.Proxy = p

                    Dim response As System.Net.WebResponse = request.GetResponse()
                    Dim responsestream As IO.Stream = response.GetResponseStream()
                    Dim myreader As New StreamReader(responsestream)
                    downloadstring = myreader.ReadToEnd
                    host = "http://" & response.ResponseUri.Host.ToString
                    responsehost = "http://" & response.ResponseUri.Host.ToString() & "/"
                    response.Close()
                Else
                    Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(baseurl)
                    Dim response As System.Net.WebResponse = request.GetResponse()
                    Dim responsestream As IO.Stream = response.GetResponseStream()
                    Dim myreader As New StreamReader(responsestream)
                    downloadstring = myreader.ReadToEnd
                    host = "http://" & response.ResponseUri.Host.ToString
                    responsehost = "http://" & response.ResponseUri.Host.ToString() & "/"
                    response.Close()
                End If

                connected = True

            Catch
                tries += 1
                If scancompleted = True Or tries > proxyserver.Count Then
                    Dim x As ArrayList = New ArrayList()
                    x.Add(String.Empty)
                    Return x
                End If

            End Try

        Loop Until connected = True

        done = downloadstring.IndexOf("<h3") = -1

        Do Until done = True

            ' Same offset of 8 past "<h3" as the Google parser. It relies on the same
            ' quote-to-quote slicing, and downloadstring is advanced past each value.
            Dim h3 As Integer = downloadstring.IndexOf("<h3") + 8
            Dim titlestringcut As String = downloadstring.Substring(h3, downloadstring.Length - h3)
            downloadstring = titlestringcut

            Dim titlestringmargin As Integer = titlestringcut.IndexOf(ControlChars.Quote)
            If titlestringmargin = -1 Then Exit Do
            titlestringcut = titlestringcut.Substring(0, titlestringmargin)
            downloadstring = downloadstring.Substring(titlestringmargin, downloadstring.Length - titlestringmargin)
            ' Same resolution rules as the Google parser. responsehost plays the role that
            ' basehost plays there.
            If Microsoft.VisualBasic.Left(titlestringcut, 1) <> "?" Then
                If Microsoft.VisualBasic.Left(titlestringcut, 1) = "/" Then
                    titlestringcut = host & titlestringcut
                ElseIf StrComp(Microsoft.VisualBasic.Left(titlestringcut, 7), "http://", 1) <> 0 Then
                    If StrComp(Microsoft.VisualBasic.Left(titlestringcut, 3), "www", 1) = 0 Then
                        titlestringcut = "http://" & titlestringcut
                    Else
                        titlestringcut = responsehost & titlestringcut
                    End If
                End If

                result.Add(titlestringcut)
            End If

            If downloadstring.IndexOf("<h3") = -1 Then
                done = True
            End If

        Loop
        Dim x1 As Integer
        For x1 = 0 To result.Count - 1
            Dim parse As String = result.Item(x1).ToString
            ' Keeps only links that contain none of "/intl/", "dir.bing", "go.bing", "/search?"
            ' and "/news?".
            If parse.IndexOf("dir.bing") = -1 And parse.IndexOf("go.bing") = -1 And parse.IndexOf("/search?") = -1 And parse.IndexOf("/news?") = -1 And parse.IndexOf("/intl/") = -1 Then
                results.Add(result.Item(x1).ToString)

            End If
        Next


        Return results
    End Function


    ''' <summary>
    ''' Lists every .dat file in the profiles folder under the application directory. Each name is
    ''' shown without its last four characters, so "shop.dat" appears as "shop". GetFiles throws if
    ''' that folder does not exist.
    ''' </summary>
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sDir As String
        sDir = My.Application.Info.DirectoryPath & "\profiles"

        Dim di As New IO.DirectoryInfo(sDir)

        Dim dlength As String = sDir.Length

        Dim aryFi As IO.FileInfo() = di.GetFiles("*.dat")
        Dim fi As IO.FileInfo
        For Each fi In aryFi
            Dim profile As String
            profile = fi.Name
            profile = Microsoft.VisualBasic.Left(profile, profile.Length - 4)
            cbprofile.Items.Add(profile)
        Next
        ' 100000 ms is 100 seconds per proxied Google or Bing request.
        requesttimeout = 100000

    End Sub

    ''' <summary>
    ''' Disables this form while the proxy form is visible, so no scan or profile change can start
    ''' meanwhile.
    ''' </summary>
    Private Sub btnproxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnproxy.Click
        RankTracker.frmproxy.Visible = True
        Me.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern as the proxy button: the create form is shown and this form is disabled behind
    ''' it.
    ''' </summary>
    Private Sub btncreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreate.Click
        RankTracker.frmnewprofile.Visible = True
        Me.Enabled = False

    End Sub

    Private Sub btndeleteprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndeleteprofile.Click
        ' An empty combo text means no profile is chosen.
        If cbprofile.Text = String.Empty Then
            MsgBox("You have not currently selected a profile to delete", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Try
            Dim filepathstring As String = My.Application.Info.DirectoryPath & "\profiles\" & cbprofile.Text & ".dat"
            ' If the file is already gone, nothing is changed and no message is shown. Only an
            ' exception produces the error box.
            If File.Exists(filepathstring) Then
                File.Delete(filepathstring)

                ' Rebuilds the combo list from the folder the same way the Load handler does, so
                ' the deleted name disappears.
                cbprofile.Items.Clear()

                Dim sDir As String
                sDir = My.Application.Info.DirectoryPath & "\profiles"

                Dim di As New IO.DirectoryInfo(sDir)

                Dim dlength As String = sDir.Length

                Dim aryFi As IO.FileInfo() = di.GetFiles("*.dat")
                Dim fi As IO.FileInfo
                For Each fi In aryFi
                    Dim profile As String
                    profile = fi.Name
                    profile = Microsoft.VisualBasic.Left(profile, profile.Length - 4)
                    cbprofile.Items.Add(profile)
                Next

            End If
        Catch ex As Exception
            MsgBox("Could not delete the profile due to an Error", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' The button's text decides its action. With "Start", it checks that a profile is chosen, reloads it, sets
    ''' the delay range, resets the row counter and cancel flag, and starts the timer. With any
    ''' other text, it sets the cancel flag, stops the timer and sets the button and Save back.
    ''' </summary>
    Private Sub btnstartcheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstartcheck.Click
        If btnstartcheck.Text = "Start" Then
            If cbprofile.Text = String.Empty Then
                MsgBox("You have not currently selected a profile to run", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Reloads the profile, so the keyword queue that the last scan emptied is full again.
            cbprofile_SelectedIndexChanged(sender, New System.EventArgs)

            ' The text boxes hold seconds and are converted to milliseconds. With the defaults of
            ' 10 and 40, each interval falls between 10000 and 39999 ms. Convert.ToInt32 throws on
            ' text that is not a whole number.
            If chkhumanemulation.Checked = True Then
                maxdelay = Convert.ToInt32(txtmax.Text) * 1000
                delay = Convert.ToInt32(txtmin.Text) * 1000
            Else
                ' Without emulation, ticks come 1000 to 1999 ms apart.
                maxdelay = 2000
                delay = 1000

            End If


            ToolStripStatusLabel1.Text = "Checking Rankings"
            btnstartcheck.Text = "Stop"
            keywordnumber = 0
            scancompleted = False
            ' The first tick waits for the timer's current Interval. Every later interval is drawn
            ' at random at the end of each tick.
            tmrsearches.Start()
        Else
            scancompleted = True
            tmrsearches.Stop()
            btnsave.Enabled = True
            btnstartcheck.Text = "Start"
        End If
    End Sub


    ''' <summary>
    ''' Handles one keyword per tick, on the UI thread, so the form is busy until all three
    ''' downloads return. For each engine, it takes the 1-based position of the first result that
    ''' matches searchkeyword, or 0 for no match. It writes that to the Current cell, updates the
    ''' best cell, removes the keyword from the queue and picks the next interval.
    ''' </summary>
    Private Sub tmrsearches_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrsearches.Tick

        Dim googleresults As New ArrayList
        Dim yahooresults As New ArrayList
        Dim bingresults As New ArrayList

        Dim googlesite As String
        Dim yahoosite As String
        Dim bingsite As String
        Dim currentkeyword As String

        Dim g As Integer
        Dim y As Integer
        Dim b As Integer

        g = 0
        y = 0
        b = 0

        ' The head of the queue belongs to grid row keywordnumber, because both advance together
        ' once per tick.
        currentkeyword = keywords.Item(0).ToString


        googleresults = GoogleSearchAdvanced(currentkeyword)
        yahooresults = YahooSearch(currentkeyword)
        bingresults = BingSearch(currentkeyword)
        ToolStripStatusLabel1.Text = "Working on keyword: " & currentkeyword

        Dim i As Integer

        ' Normalises each result with the same rule used on searchkeyword at load time. A "/" is
        ' added unless the value already ends in "/", ".bmp", ".html", ".htm" or ".php", or
        ' contains "/p?" or "dir.". So a result ending "page" becomes "page/", while one ending
        ' ".htm" is left alone.
        For i = 0 To googleresults.Count - 1
            googlesite = googleresults.Item(i).ToString
            If Microsoft.VisualBasic.Right(googlesite, 1) <> "/" And googlesite.IndexOf("/p?") = -1 And googlesite.IndexOf("dir.") = -1 And Microsoft.VisualBasic.Right(googlesite, 4) <> ".bmp" And Microsoft.VisualBasic.Right(googlesite, 5) <> ".html" And Microsoft.VisualBasic.Right(googlesite, 4) <> ".htm" And Microsoft.VisualBasic.Right(googlesite, 4) <> ".php" Then
                googlesite = googlesite & "/"

            End If

            ' An exact comparison uses case-sensitive string equality. A fuzzy one uses a
            ' substring search. The first match wins, so index 0 is reported as rank 1.
            If exactmatch = True Then
                If googlesite = searchkeyword Then
                    g = i + 1
                    Exit For
                End If
            Else
                If googlesite.IndexOf(searchkeyword) <> -1 Then
                    g = i + 1
                    Exit For
                End If
            End If


        Next


        ' Cell 1 holds this scan's Google position and cell 3 the best position kept so far.
        DataGridView1.Rows(keywordnumber).Cells(1).Value = g
        ' And binds tighter than Or, so this reads (g <> 0 And g < best) Or best = 0. For example,
        ' best 5 and g 3 gives 3, and best 5 and g 0 keeps 5. A best of 0 takes g whatever it is,
        ' including 0.
        If g <> 0 And g < CInt(DataGridView1.Rows(keywordnumber).Cells(3).Value) Or CInt(DataGridView1.Rows(keywordnumber).Cells(3).Value) = 0 Then
            DataGridView1.Rows(keywordnumber).Cells(3).Value = g
        End If


        For i = 0 To yahooresults.Count - 1
            yahoosite = yahooresults.Item(i).ToString
            If Microsoft.VisualBasic.Right(yahoosite, 1) <> "/" And yahoosite.IndexOf("/p?") = -1 And yahoosite.IndexOf("dir.") = -1 And Microsoft.VisualBasic.Right(yahoosite, 4) <> ".bmp" And Microsoft.VisualBasic.Right(yahoosite, 5) <> ".html" And Microsoft.VisualBasic.Right(yahoosite, 4) <> ".htm" And Microsoft.VisualBasic.Right(yahoosite, 4) <> ".php" Then
                yahoosite = yahoosite & "/"

            End If

            If exactmatch = True Then
                If yahoosite = searchkeyword Then
                    y = i + 1
                    Exit For
                End If
            Else
                If yahoosite.IndexOf(searchkeyword) <> -1 Then
                    y = i + 1
                    Exit For
                End If
            End If
        Next
        ' Yahoo's current and best positions go in cells 4 and 6, updated with the same rule as
        ' Google's.
        DataGridView1.Rows(keywordnumber).Cells(4).Value = y
        If y <> 0 And y < CInt(DataGridView1.Rows(keywordnumber).Cells(6).Value) Or CInt(DataGridView1.Rows(keywordnumber).Cells(6).Value) = 0 Then
            DataGridView1.Rows(keywordnumber).Cells(6).Value = y
        End If


        For i = 0 To bingresults.Count - 1
            bingsite = bingresults.Item(i).ToString
            If Microsoft.VisualBasic.Right(bingsite, 1) <> "/" And bingsite.IndexOf("/p?") = -1 And bingsite.IndexOf("dir.") = -1 And Microsoft.VisualBasic.Right(bingsite, 4) <> ".bmp" And Microsoft.VisualBasic.Right(bingsite, 5) <> ".html" And Microsoft.VisualBasic.Right(bingsite, 4) <> ".htm" And Microsoft.VisualBasic.Right(bingsite, 4) <> ".php" Then
                bingsite = bingsite & "/"

            End If

            If exactmatch = True Then
                If bingsite = searchkeyword Then
                    b = i + 1
                    Exit For
                End If
            Else
                If bingsite.IndexOf(searchkeyword) <> -1 Then
                    b = i + 1
                    Exit For
                End If
            End If
        Next
        ' Bing's current and best positions go in cells 7 and 9, updated with the same rule.
        DataGridView1.Rows(keywordnumber).Cells(7).Value = b
        If b <> 0 And b < CInt(DataGridView1.Rows(keywordnumber).Cells(9).Value) Or CInt(DataGridView1.Rows(keywordnumber).Cells(9).Value) = 0 Then
            DataGridView1.Rows(keywordnumber).Cells(9).Value = b
        End If

        ' Removing the head makes the next keyword index 0 for the following tick. The new
        ' Interval takes effect from the next tick.
        keywords.RemoveAt(0)
        tmrsearches.Interval = GetRandom(delay, maxdelay)

        keywordnumber += 1
        ToolStripStatusLabel1.Text = "Entering new values in grid"


        ' Ends the run when the queue is empty or Stop was pressed. It re-enables saving and
        ' restores the button text to "Start".
        If keywords.Count = 0 Or scancompleted = True Then
            btnsave.Enabled = True
            btnstartcheck.Text = "Start"
            ToolStripStatusLabel1.Text = "Scan Completed"
            tmrsearches.Stop()

        End If

    End Sub

    ''' <summary>
    ''' Rewrites the profile file. The first four lines are the site text, search domain, language
    ''' code and match mode. Each grid row then adds seven lines: keyword, then current and best for
    ''' Google (cells 1, 3), Yahoo (cells 4, 6) and Bing (cells 7, 9). The loader reads each current
    ''' value into the Prev column, so this scan's positions become the next load's previous ones.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            Dim filepathstring As String = My.Application.Info.DirectoryPath & "\profiles\" & cbprofile.Text & ".dat"
            ' File.Delete does not throw when the file is missing, so a first save of a new name
            ' still proceeds.
            File.Delete(filepathstring)

            Dim saveFile As New StreamWriter(filepathstring)

            Dim rowcount As Integer

            ' searchkeyword is written with any "/" added at load time. Reloading leaves it
            ' unchanged, because it already ends in "/".
            saveFile.WriteLine(searchkeyword)
            saveFile.WriteLine(google)
            saveFile.WriteLine(language)
            If exactmatch = False Then
                saveFile.WriteLine("fuzzy match")
            Else
                saveFile.WriteLine("exact match")
            End If

            ' RowCount - 2 stops before the grid's last row, the blank row the grid keeps for new
            ' entries.
            For rowcount = 0 To DataGridView1.RowCount - 2
                saveFile.WriteLine(DataGridView1.Rows(rowcount).Cells(0).Value)
                saveFile.WriteLine(DataGridView1.Rows(rowcount).Cells(1).Value)
                saveFile.WriteLine(DataGridView1.Rows(rowcount).Cells(3).Value)
                saveFile.WriteLine(DataGridView1.Rows(rowcount).Cells(4).Value)
                saveFile.WriteLine(DataGridView1.Rows(rowcount).Cells(6).Value)
                saveFile.WriteLine(DataGridView1.Rows(rowcount).Cells(7).Value)
                saveFile.WriteLine(DataGridView1.Rows(rowcount).Cells(9).Value)

            Next
            saveFile.Close()
            ' Disabling Save is also the signal the form's Dispose checks before asking whether to
            ' save changes.
            btnsave.Enabled = False
        Catch ex As Exception
            MsgBox("There was an Error while trying to save to the profile specified", MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Clears the keyword queue and the grid, then rebuilds both from the chosen profile file. It
    ''' reads four header lines, then seven-line records until a record's first line returns Nothing
    ''' at end of file. If the file is missing, it shows a message and leaves the Save button as it
    ''' was.
    ''' </summary>
    Public Sub cbprofile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbprofile.SelectedIndexChanged

        keywords.Clear()
        Dim sitenumber1 As Integer
        DataGridView1.Rows.Clear()
        Dim filepathstring As String = My.Application.Info.DirectoryPath & "\profiles\" & cbprofile.Text & ".dat"
        If File.Exists(filepathstring) Then
            Dim keyword As String
            Dim hstgoogletop As String
            Dim hstgoogleprev As String
            Dim hstyahoo As String
            Dim hstyahoog As String
            Dim hstbing As String
            Dim hstbingg As String

            Dim profile As IO.TextReader = New StreamReader(filepathstring)
            searchkeyword = profile.ReadLine()
            ' Same trailing-slash rule the timer applies to each search result, so exact
            ' comparisons see both sides in the same form.
            If Microsoft.VisualBasic.Right(searchkeyword, 1) <> "/" And searchkeyword.IndexOf("/p?") = -1 And searchkeyword.IndexOf("dir.") = -1 And Microsoft.VisualBasic.Right(searchkeyword, 4) <> ".bmp" And Microsoft.VisualBasic.Right(searchkeyword, 5) <> ".html" And Microsoft.VisualBasic.Right(searchkeyword, 4) <> ".htm" And Microsoft.VisualBasic.Right(searchkeyword, 4) <> ".php" Then
                searchkeyword = searchkeyword & "/"
            End If

            google = profile.ReadLine()
            language = profile.ReadLine()
            Dim exactmatchstring As String
            exactmatchstring = profile.ReadLine()

            ' Only the exact text "fuzzy match" selects substring matching. Any other value,
            ' including Nothing, selects exact matching.
            If exactmatchstring = "fuzzy match" Then
                exactmatch = False
            Else
                exactmatch = True
            End If

            Do
                keyword = profile.ReadLine()
                ' End of file is tested only on a record's first line. A shorter final record
                ' leaves its later fields as Nothing.
                If keyword Is Nothing Then
                    Exit Do
                End If
                ' The saved current position is read into the Prev variable, and the saved best
                ' position into the Top variable.
                hstgoogleprev = profile.ReadLine()
                hstgoogletop = profile.ReadLine()
                hstyahoo = profile.ReadLine()
                hstyahoog = profile.ReadLine()
                hstbing = profile.ReadLine()
                hstbingg = profile.ReadLine()

                ' The queue and the grid get one entry per record, in the same order, which the
                ' timer's row counter depends on.
                keywords.Add(keyword)

                sitenumber1 = DataGridView1.Rows.Add()

                DataGridView1.Rows.Item(sitenumber1).Cells(0).Value = keyword
                ' Current columns start at 0 until a scan fills them in.
                DataGridView1.Rows.Item(sitenumber1).Cells(1).Value = 0
                DataGridView1.Rows.Item(sitenumber1).Cells(2).Value = hstgoogleprev
                DataGridView1.Rows.Item(sitenumber1).Cells(3).Value = hstgoogletop
                DataGridView1.Rows.Item(sitenumber1).Cells(4).Value = 0
                DataGridView1.Rows.Item(sitenumber1).Cells(5).Value = hstyahoo
                DataGridView1.Rows.Item(sitenumber1).Cells(6).Value = hstyahoog
                DataGridView1.Rows.Item(sitenumber1).Cells(7).Value = 0
                DataGridView1.Rows.Item(sitenumber1).Cells(8).Value = hstbing
                DataGridView1.Rows.Item(sitenumber1).Cells(9).Value = hstbingg

            Loop
            profile.Close()
            profile = Nothing
        Else
            MsgBox("User profile could not be found!", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' A freshly loaded profile has nothing unsaved, so Save stays disabled until a scan
        ' completes.
        btnsave.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies the loaded profile's state into the edit form: site text, match mode, domain,
    ''' language and keyword list. Stored codes are mapped to the text shown in its combo boxes.
    ''' This form is then disabled while the edit form is shown.
    ''' </summary>
    Private Sub btneditprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneditprofile.Click
        If cbprofile.Text = String.Empty Then
            MsgBox("You have not currently selected a profile to edit", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        RankTracker.frmeditprofile.txtprofilename.Text = cbprofile.Text
        RankTracker.frmeditprofile.txtwebsite.Text = searchkeyword
        RankTracker.frmeditprofile.chkdomain.Checked = exactmatch
        RankTracker.frmeditprofile.google = google

        RankTracker.frmeditprofile.language = language

        ' A domain not listed here leaves the edit form's domain combo text as it was.
        Select Case google
            Case "google.ca"
                RankTracker.frmeditprofile.cblocal.Text = "Google.ca"
            Case "google.com.ag"
                RankTracker.frmeditprofile.cblocal.Text = "Google.com.ag"

            Case "google.com.br"
                RankTracker.frmeditprofile.cblocal.Text = "Google.com.br"

            Case "google.com.co"
                RankTracker.frmeditprofile.cblocal.Text = "Google.com.co"
            Case "google.com.gt"
                RankTracker.frmeditprofile.cblocal.Text = "Google.com.gt"

            Case "google.com.mx"
                RankTracker.frmeditprofile.cblocal.Text = "Google.com.mx"

            Case "google.com.pa"
                RankTracker.frmeditprofile.cblocal.Text = "Google.com.pa"

            Case "google.com.pr"
                RankTracker.frmeditprofile.cblocal.Text = "Google.com.pr"

            Case "google.ac"
                RankTracker.frmeditprofile.cblocal.Text = "google.ac"

            Case "google.ad"
                RankTracker.frmeditprofile.cblocal.Text = "google.ad"

            Case "google.ae"
                RankTracker.frmeditprofile.cblocal.Text = "google.ae"

            Case "google.com.af"
                RankTracker.frmeditprofile.cblocal.Text = "google.com.af"

            Case "google.am"
                RankTracker.frmeditprofile.cblocal.Text = "google.am"

            Case "google.as"
                RankTracker.frmeditprofile.cblocal.Text = "google.as"

            Case "google.at"
                RankTracker.frmeditprofile.cblocal.Text = "google.at"

            Case "google.az"
                RankTracker.frmeditprofile.cblocal.Text = "google.az"

            Case "google.com.tr"
                RankTracker.frmeditprofile.cblocal.Text = "google.com.tr"

        End Select


        ' Same mapping for the language code. An unlisted code leaves the language combo text
        ' unchanged.
        Select Case language
            Case "en-ca"
                RankTracker.frmeditprofile.cblanguage.Text = "Canada - English"
            Case "es-ag"
                RankTracker.frmeditprofile.cblanguage.Text = "Antigua & Barbuda - Español"
            Case "pt-br"
                RankTracker.frmeditprofile.cblanguage.Text = "Brazil - Português"
            Case "es-co"
                RankTracker.frmeditprofile.cblanguage.Text = "Colombia - Español"
            Case "es-gt"
                RankTracker.frmeditprofile.cblanguage.Text = "Guatemala - Español"
            Case "es-mx"
                RankTracker.frmeditprofile.cblanguage.Text = "Mexico - Español"
            Case "es-pa"
                RankTracker.frmeditprofile.cblanguage.Text = "Panama - Español"
            Case "es-pr"
                RankTracker.frmeditprofile.cblanguage.Text = "Puerto Rico - Español"
            Case "en-ac"
                RankTracker.frmeditprofile.cblanguage.Text = "Ascension Island - English"
            Case "en-ad"
                RankTracker.frmeditprofile.cblanguage.Text = "Andorra - English"
            Case "ar-ae"
                RankTracker.frmeditprofile.cblanguage.Text = "United Arab Emirates - العربية"
            Case "ps-af"
                RankTracker.frmeditprofile.cblanguage.Text = "Afghanistan - پښتو"
            Case "hy-am"
                RankTracker.frmeditprofile.cblanguage.Text = "Armenia - հայերեն"
            Case "en-as"
                RankTracker.frmeditprofile.cblanguage.Text = "AmericanSamoa - English"
            Case "de-at"
                RankTracker.frmeditprofile.cblanguage.Text = "Austria - Deutsch"
            Case "az"
                RankTracker.frmeditprofile.cblanguage.Text = "Azerbaijan - Azərbaycanca"
            Case "tr-tr"
                RankTracker.frmeditprofile.cblanguage.Text = "Turkey - Türkçe"

        End Select
        RankTracker.frmeditprofile.txtkeywords.Text = String.Empty
        Dim i As Integer
        ' Writes the grid's keywords, one per line, since a scan empties the keywords list.
        For i = 0 To DataGridView1.RowCount - 2
            RankTracker.frmeditprofile.txtkeywords.AppendText(DataGridView1.Rows(i).Cells(0).Value.ToString & vbCrLf)
        Next
        If RankTracker.frmeditprofile.txtkeywords.Text.Length > 0 Then
            RankTracker.frmeditprofile.txtkeywords.Text = Microsoft.VisualBasic.Left(RankTracker.frmeditprofile.txtkeywords.Text, RankTracker.frmeditprofile.txtkeywords.Text.Length - 2)
        End If
        RankTracker.frmeditprofile.Visible = True
        Me.Enabled = False
    End Sub
End Class
End Namespace
