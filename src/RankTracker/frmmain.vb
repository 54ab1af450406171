' Tracks where a website ranks on Google, Yahoo and Bing for a list of keywords, keeping each rank
' profile as an .ini file in a projects folder under the application directory. Choosing a profile
' loads its website, search base, language, match mode and keywords into ResultsGrid and the
' keywords queue. Starting a check arms SearchTimer, and each tick takes the front keyword,
' fetches up to 100 result links from each engine, finds the first link that matches the website,
' and writes the current and best rank into that keyword's row. Each fetch goes through a randomly
' picked entry of the parallel proxyserver/proxyport lists when they hold any, and retries on
' failure. Saving writes the profile back in the line order the loader reads, and a separate
' export writes the grid as tab-separated text.
Imports System.Net
Imports System.IO

Namespace RankTracker
Public Class frmmain

    ''' <summary>
    ''' Compared as a plain integer with the number the version service returns; an update is
    ''' offered only when the fetched number is greater.
    ''' </summary>
    Dim appVersion As Integer = 120
    ''' <summary>
    ''' Set to 50000 ms at load. Only the proxied requests in GoogleSearchAdvanced and BingSearch
    ''' apply it; their direct requests and YahooSearch keep the library defaults.
    ''' </summary>
    Dim requestTimeout As Integer
    ''' <summary>
    ''' Parallel lists: the same index gives a proxy's host and its port, so both must have the same
    ''' length. The port entry goes through Convert.ToInt32, and the count also sets the retry
    ''' budget of each search.
    ''' </summary>
    Public proxyserver As New ArrayList
    Public proxyport As New ArrayList
    ''' <summary>
    ''' Keywords queued in profile file order; checkrank consumes the front entry on each tick.
    ''' </summary>
    Dim keywords As New ArrayList

    ''' <summary>
    ''' True means a result link must equal lastWebsite exactly after both get the same
    ''' trailing-slash treatment; False means lastWebsite only has to occur somewhere inside the
    ''' link.
    ''' </summary>
    Dim exactMatch As Boolean
    ''' <summary>
    ''' Grid row of the keyword at the front of keywords. It is reset to 0 when a check starts and
    ''' advanced once per tick.
    ''' </summary>
    Dim keywordRow As Integer
    ''' <summary>
    ''' Bounds in milliseconds for the random SearchTimer interval set after each keyword.
    ''' </summary>
    Dim MaxDelayRank As Integer
    Dim MinDelayRank As Integer

    ''' <summary>
    ''' Name of the profile whose file is loaded. Save writes to this name, not to the combo text,
    ''' and the selection handler compares against it to detect a switch.
    ''' </summary>
    Dim oldProfile As String
    ''' <summary>
    ''' The first three lines of the profile file. lastGoogle is the base that "/search" is appended
    ''' to, and lastLanguage goes into the hl parameter.
    ''' </summary>
    Dim lastWebsite As String
    Dim lastGoogle As String
    Dim lastLanguage As String
    ''' <summary>
    ''' Set by the stop button and cleared at start; a failed fetch that sees it returns at once
    ''' instead of retrying.
    ''' </summary>
    Dim stopRequested As Boolean

    ''' <summary>
    ''' Random.Next excludes its upper bound, so GetRandom(1000, 2000) yields 1000 to 1999. Min must
    ''' not exceed Max, or Random.Next throws ArgumentOutOfRangeException.
    ''' </summary>
    Function GetRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer
        Dim Generator As System.Random = New System.Random()
        Return Generator.Next(Min, Max)
    End Function

    ''' <summary>
    ''' Queries the host in lastGoogle with language lastLanguage and num=100. The keyword is
    ''' escaped into the query string. Returns absolute links with Google's own and
    ''' translate links removed.
    ''' </summary>
    Function GoogleSearchAdvanced(ByVal whattosearchfor)

        Dim search, lasthost, firsthost As String

        Dim resultshtml As ArrayList
        Dim results As New ArrayList

        Dim resultsPerPage As String = "num=100"

        ' For the keyword "red shoes" and language "fr", the text appended to lastGoogle is
        ' /search?q=red%20shoes&hl=fr&num=100&ie=UTF-8; EscapeDataString turns the space into %20.
        Dim searchAddress As String = lastGoogle + "/search?q=" + Uri.EscapeDataString(whattosearchfor) + "&hl=" + lastLanguage + "&" + resultsPerPage + "&ie=UTF-8"
        Dim success = False
        Dim tries = 0
        ' Repeats the fetch until one attempt completes; the Catch decides whether another try is
        ' allowed.
        Do
            Try

                Dim usedproxy As Integer
                Dim totalproxy = proxyserver.Count
                ' Rnd returns a value in [0, 1), so Floor(Rnd * count) is a valid index from 0 to
                ' count-1. With 3 proxies, a draw of 0.7 gives 2.1, which becomes index 2. Each
                ' try draws again, so the same proxy can be picked twice in a row.
                usedproxy = CInt(Math.Floor(Rnd() * totalproxy))
                If totalproxy <> 0 Then
                    Dim webRequest As WebRequest = WebRequest.Create(searchAddress)
                    Dim p As New WebProxy(proxyserver.Item(usedproxy).ToString, Convert.ToInt32(proxyport.Item(usedproxy)))
                    webRequest.Timeout = requestTimeout
                    webRequest.Proxy = p
                    Dim webResponse As WebResponse = webRequest.GetResponse
                    Dim stream As System.IO.Stream = webResponse.GetResponseStream()
                    Dim streamReader As StreamReader = New StreamReader(stream)
                    search = streamReader.ReadToEnd
                    ' Both hosts come from ResponseUri, the address that finally answered after
                    ' any redirects. Relative links on the page are therefore resolved against
                    ' that host, and always with http.
                    firsthost = "http://" & webResponse.ResponseUri.Host.ToString
                    lasthost = "http://" & webResponse.ResponseUri.Host.ToString & "/"
                    webResponse.Close()
                Else
                    Dim webRequest As WebRequest = WebRequest.Create(searchAddress)
                    Dim webResponse As WebResponse = webRequest.GetResponse
                    Dim stream As System.IO.Stream = webResponse.GetResponseStream()
                    Dim streamReader As StreamReader = New StreamReader(stream)
                    search = streamReader.ReadToEnd
                    firsthost = "http://" & webResponse.ResponseUri.Host.ToString
                    lasthost = "http://" & webResponse.ResponseUri.Host.ToString & "/"
                    webResponse.Close()
                End If
                success = True
            Catch
                ' A failed request is tried again, once for each proxy in the list: when those
                ' tries are spent, or checking was stopped, the lookup ends with no results.
                tries += 1
                ' With 3 proxies, the fourth failure returns, so there are at most four attempts.
                ' With no proxies, the first failure makes tries 1, which is greater than 0, so
                ' there is no retry.
                If stopRequested Or tries > proxyserver.Count Then
                    ' A failure returns a list holding one empty string rather than an empty list.
                    ' checkrank scans it like any other result list, and it yields a rank only if
                    ' that single entry matches.
                    Dim error1 = New ArrayList
                    error1.Add("")
                    Return error1
                End If
            End Try
        Loop Until success = True

        'Deal with the returned HTML string here;

        resultshtml = New ArrayList
        search = search.Replace("<cite>", "")
        Dim ig As Boolean = False
        ' The body runs once before the exit test, so it relies on the page holding at least one a
        ' href=" marker.
        Do Until ig = True
            ' Adding 8 skips the eight characters of a href=" so startpos lands on the first
            ' character of the URL.
            Dim startpos As Integer = search.IndexOf("a href=""") + 8
            Dim hrefresult As String = search.Substring(startpos, search.Length - startpos)
            search = hrefresult
            ' endpos is the closing quote of the attribute. Cutting search so it starts at that
            ' quote makes the next IndexOf find the following link instead of this one.
            Dim endpos As Integer = hrefresult.IndexOf("""")
            hrefresult = hrefresult.Substring(0, endpos)
            search = search.Substring(endpos, search.Length - endpos)
            ' Links that start with "#" point inside the page and are dropped.
            If Microsoft.VisualBasic.Left(hrefresult, 1) <> "#" Then
                If Microsoft.VisualBasic.Left(hrefresult, 1) = "/" Then
                    hrefresult = firsthost & hrefresult
                ElseIf StrComp(Microsoft.VisualBasic.Left(hrefresult, 4), "http", CompareMethod.Text) <> 0 Then
                    If StrComp(Microsoft.VisualBasic.Left(hrefresult, 3), "www", CompareMethod.Text) = 0 Then
                        hrefresult = "http://" & hrefresult
                    Else
                        hrefresult = lasthost & hrefresult
                    End If
                End If

                resultshtml.Add(hrefresult)
            End If
            ' Scanning ends once no further marker remains in the text after the current link.
            If search.IndexOf("a href=""") = -1 Then
                ig = True
            End If
        Loop

        ' withdraw rubbish links

        For q As Integer = 0 To resultshtml.Count - 1
            Dim res As String = resultshtml(q).ToString
            ' Drops links containing "google." or "/translate" and links lacking "http". This
            ' removes relative links that were resolved onto an engine host whose name contains
            ' "google.".
            If res.IndexOf("google.") = -1 And res.IndexOf("/translate") = -1 And Not (res.IndexOf("http") = -1) Then
                ' A link that carries parameters as "&amp" is cut at the first occurrence, so a
                ' link ending page&amp;sa=U keeps only the part up to page.
                Dim dot As Integer = res.IndexOf("&amp")
                If dot <> -1 Then
                    res = Microsoft.VisualBasic.Left(res, dot)
                End If
                results.Add(res)
            End If
        Next

        Return results

    End Function

    ''' <summary>
    ''' Queries the YahooSearchAddress setting through a single WebClient. No timeout is set on this
    ''' path.
    ''' </summary>
    Function YahooSearch(ByVal whattosearchfor)

        Dim search As String

        Dim resultshtml As ArrayList
        Dim results As New ArrayList

        ' The YahooSearchAddress setting must end where the escaped keyword belongs, because the
        ' query is appended directly to it; n=100 asks for 100 results.
        Dim searchAddress As String = My.Settings.YahooSearchAddress + Uri.EscapeDataString(whattosearchfor) + "&ei=UTF-8&n=100"

        ' A single client is reused across retries, so a proxy set on one attempt stays on the
        ' client for the next. When no proxies are listed, the client keeps its default proxy.
        Dim client As New WebClient()

        Dim success = False
        Dim tries = 0
        Do
            Try

                Dim usedproxy As Integer
                Dim totalproxy = proxyserver.Count
                usedproxy = CInt(Math.Floor(Rnd() * totalproxy))

                If totalproxy <> 0 Then
                    Dim p As New WebProxy(proxyserver.Item(usedproxy).ToString, Convert.ToInt32(proxyport.Item(usedproxy)))
                    client.Proxy = p
                    search = client.DownloadString(searchAddress)
                Else
                    search = client.DownloadString(searchAddress)
                End If

                success = True

            Catch
                tries += 1
                If stopRequested Or tries > proxyserver.Count Then
                    Dim error1 = New ArrayList
                    error1.Add("")
                    Return error1
                End If
            End Try
        Loop Until success = True

        'Deal with the returned HTML string here;

        resultshtml = New ArrayList
        Dim loopexit As Boolean = False
        Do While loopexit = False
            ' The marker here is href=" (six characters), which also matches href attributes on
            ' tags other than anchors. The exit test below looks for the longer a href=" marker,
            ' so scanning ends once no anchor href remains, even if other href attributes follow.
            Dim startpos As Integer = search.IndexOf("href=""") + 6
            Dim hrefresult As String = search.Substring(startpos, search.Length - startpos)
            search = hrefresult
            Dim endpos As Integer = hrefresult.IndexOf("""")
            hrefresult = hrefresult.Substring(0, endpos)
            search = search.Substring(endpos, search.Length - endpos)
            If Microsoft.VisualBasic.Left(hrefresult, 1) <> "#" Then
                ' Only links that start with "www" gain a scheme. Relative links stay as they are
                ' and are then removed by the "http" test in the filter.
                If StrComp(Microsoft.VisualBasic.Left(hrefresult, 7), "http://", CompareMethod.Text) <> 0 AndAlso StrComp(Microsoft.VisualBasic.Left(hrefresult, 3), "www", CompareMethod.Text) = 0 Then
                    hrefresult = "http://" & hrefresult
                End If

                resultshtml.Add(hrefresult)
            End If

            If search.IndexOf("a href=""") = -1 Then
                loopexit = True
            End If
        Loop

        ' withdraw rubbish links

        For q As Integer = 0 To resultshtml.Count - 1
            Dim res As String = resultshtml(q).ToString
            ' Drops links containing the Yahoo home host, cached-copy paths or "/search", and
            ' links lacking "http". Unlike the Google path, no "&amp" trimming is done.
            If res.IndexOf("www.yahoo.com") = -1 And res.IndexOf("/webcache.") = -1 And res.IndexOf("/search") = -1 And Not (res.IndexOf("http") = -1) Then
                results.Add(resultshtml(q).ToString)
            End If
        Next

        Return results

    End Function

    ''' <summary>
    ''' Fetches and parses exactly as GoogleSearchAdvanced does, using the BingSearchAddress setting
    ''' with the same parameters Yahoo gets; only the filter of unwanted hosts at the end differs.
    ''' </summary>
    Function BingSearch(ByVal whattosearchfor)

        Dim search, lasthost, firsthost As String

        Dim resultshtml As ArrayList
        Dim results As New ArrayList

        Dim searchAddress As String = My.Settings.BingSearchAddress + Uri.EscapeDataString(whattosearchfor) + "&ei=UTF-8&n=100"
        Dim success = False
        Dim tries = 0
        Do
            Try

                Dim usedproxy As Integer
                Dim totalproxy = proxyserver.Count
                usedproxy = CInt(Math.Floor(Rnd() * totalproxy))
                If totalproxy <> 0 Then
                    Dim webRequest As WebRequest = WebRequest.Create(searchAddress)
                    Dim p As New WebProxy(proxyserver.Item(usedproxy).ToString, Convert.ToInt32(proxyport.Item(usedproxy)))
                    webRequest.Timeout = requestTimeout
                    webRequest.Proxy = p
                    Dim webResponse As WebResponse = webRequest.GetResponse
                    Dim stream As System.IO.Stream = webResponse.GetResponseStream()
                    Dim streamReader As StreamReader = New StreamReader(stream)
                    search = streamReader.ReadToEnd
                    firsthost = "http://" & webResponse.ResponseUri.Host.ToString
                    lasthost = "http://" & webResponse.ResponseUri.Host.ToString & "/"
                    webResponse.Close()
                Else
                    Dim webRequest As WebRequest = WebRequest.Create(searchAddress)
                    Dim webResponse As WebResponse = webRequest.GetResponse
                    Dim stream As System.IO.Stream = webResponse.GetResponseStream()
                    Dim streamReader As StreamReader = New StreamReader(stream)
                    search = streamReader.ReadToEnd
                    firsthost = "http://" & webResponse.ResponseUri.Host.ToString
                    lasthost = "http://" & webResponse.ResponseUri.Host.ToString & "/"
                    webResponse.Close()
                End If

                success = True

            Catch
                tries += 1
                If stopRequested Or tries > proxyserver.Count Then
                    Dim error1 = New ArrayList
                    error1.Add("")
                    Return error1
                End If
            End Try
        Loop Until success = True

        resultshtml = New ArrayList

        Dim loopexit As Boolean = False
        Do While loopexit = False
            Dim startpos As Integer = search.IndexOf("a href=""") + 8
            Dim hrefresult As String = search.Substring(startpos, search.Length - startpos)
            search = hrefresult
            Dim endpos As Integer = hrefresult.IndexOf("""")
            hrefresult = hrefresult.Substring(0, endpos)
            search = search.Substring(endpos, search.Length - endpos)
            If Microsoft.VisualBasic.Left(hrefresult, 1) <> "#" Then
                If Microsoft.VisualBasic.Left(hrefresult, 1) = "/" Then
                    hrefresult = firsthost & hrefresult
                ElseIf StrComp(Microsoft.VisualBasic.Left(hrefresult, 4), "http", CompareMethod.Text) <> 0 Then
                    If StrComp(Microsoft.VisualBasic.Left(hrefresult, 3), "www", CompareMethod.Text) = 0 Then
                        hrefresult = "http://" & hrefresult
                    Else
                        hrefresult = lasthost & hrefresult
                    End If
                End If

                resultshtml.Add(hrefresult)
            End If
            If search.IndexOf("a href=""") = -1 Then
                loopexit = True
            End If
        Loop

        For q As Integer = 0 To resultshtml.Count - 1
            Dim res As String = resultshtml.Item(q).ToString
            ' Keeps a link only if it contains none of the cache path, the Bing, Microsoft and
            ' translator hosts, and does contain "http".
            If res.IndexOf("/webcache.") = -1 And res.IndexOf("www.bing.com") = -1 And res.IndexOf("www.microsoft.com") = -1 And res.IndexOf("www.microsofttranslator.com") = -1 And Not (res.IndexOf("http") = -1) Then
                results.Add(resultshtml.Item(q).ToString)
            End If
        Next

        Return results

    End Function

    ''' <summary>
    ''' Adds up OffsetRectangle.Left along the OffsetParent chain to get the element's horizontal
    ''' position relative to the page. An element at 10 inside a parent at 20 inside a root at 0
    ''' gives 30. The loop ends when tempElem becomes Nothing and reading it throws, which the Catch
    ''' turns into the exit.
    ''' </summary>
    Function GetXOffSet(ByVal elem As HtmlElement) As Integer
        Dim xPos As Integer = elem.OffsetRectangle.Left
        Dim tempElem As HtmlElement = elem.OffsetParent
        Dim done As Boolean = False
        While Not done
            Try
                xPos += tempElem.OffsetRectangle.Left
                tempElem = tempElem.OffsetParent
            Catch ex As Exception
                done = True
            End Try
        End While
        Return xPos
    End Function

    ''' <summary>
    ''' Same walk as GetXOffSet, summing OffsetRectangle.Top to get the vertical page position.
    ''' </summary>
    Function GetYOffSet(ByVal elem As HtmlElement) As Integer
        Dim yPos As Integer = elem.OffsetRectangle.Top
        Dim tempElem As HtmlElement = elem.OffsetParent
        Dim done As Boolean = False
        While Not done
            Try
                yPos += tempElem.OffsetRectangle.Top
                tempElem = tempElem.OffsetParent
            Catch ex As Exception
                done = True
            End Try
        End While
        Return yPos
    End Function

    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetFiles throws if the projects folder does not exist, since nothing here creates it.
        Dim dirs As String = My.Application.Info.DirectoryPath + "\projects\"
        Dim filesInSelectBox As New System.IO.DirectoryInfo(dirs)
        Dim profileFiles As FileInfo() = filesInSelectBox.GetFiles("*.ini")

        For Each tempfile As FileInfo In profileFiles
            Dim profilename As String = tempfile.Name
            ' Drops the four characters of ".ini", so "shop.ini" is listed as "shop"; the other
            ' handlers add ".ini" back to build the path.
            profilename = Microsoft.VisualBasic.Left(profilename, profilename.Length - 4)
            Me.ProfileComboBox.Items.Add(profilename)
        Next

        'DELAY PROXY
        requestTimeout = 50000

        ' The update check runs on the first tick of UpdateTimer, and that handler stops the
        ' timer, so the check happens once per launch.
        UpdateTimer.Start()
    End Sub

    Private Sub btnproxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyButton.Click
        frmproxy.Visible = True
        ' The main form is disabled while the proxy form is shown, so the proxy lists are not
        ' edited while the main form is in use.
        Me.Enabled = False
    End Sub

    Private Sub btncreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateButton.Click
        frmnewprofile.Visible = True
        Me.Enabled = False
    End Sub

    ''' <summary>
    ''' Deleting clears the grid and rebuilds the profile list from disk the same way Load does.
    ''' Save is disabled afterwards even when the file was already gone.
    ''' </summary>
    Private Sub btndeleteprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteProfileButton.Click
        If ProfileComboBox.Text = "" Then
            MsgBox("Choose a profile to delete!")
        Else
            Dim sure As DialogResult
            sure = MessageBox.Show("Are you sure you want to delete the current rank profile?", "Warning!", MessageBoxButtons.YesNo)
            If sure = Windows.Forms.DialogResult.Yes Then
                Try
                    Dim edcheck As String
                    edcheck = My.Application.Info.DirectoryPath + "\projects\" + ProfileComboBox.Text + ".ini"
                    If System.IO.File.Exists(edcheck) Then
                        System.IO.File.Delete(edcheck)
                        ProfileComboBox.Text = ""
                        ResultsGrid.Rows.Clear()
                        ProfileComboBox.Items.Clear()
                        Dim dirs As String = My.Application.Info.DirectoryPath + "\projects\"
                        Dim filesInSelectBox As New System.IO.DirectoryInfo(dirs)
                        Dim profileFiles As FileInfo() = filesInSelectBox.GetFiles("*.ini")

                        For Each tempfile As FileInfo In profileFiles
                            Dim profilename As String = tempfile.Name
                            profilename = Microsoft.VisualBasic.Left(profilename, profilename.Length - 4)
                            Me.ProfileComboBox.Items.Add(profilename)
                        Next
                    End If
                    SaveButton.Enabled = False
                Catch ex As Exception
                    MsgBox("Error:Line 642: Can't delete that file! It might be open in another program.")
                End Try
            End If
        End If
    End Sub

    Private Sub btnstartcheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        If StartButton.Text = "Start Checking" Then
            If ProfileComboBox.Text <> "" Then
                ' Reloads the chosen profile from disk first. This refills keywords, rebuilds the
                ' grid rows and sets every current rank to 0, so a check always starts from the
                ' saved file.
                cbprofile_SelectedIndexChanged(sender, New System.EventArgs)
                If HumanEmulationCheckBox.Checked Then
                    ' The text boxes hold seconds: 5 and 15 become 5000 and 15000 ms. Non-numeric
                    ' text makes Convert.ToInt32 throw. These bounds apply only from the second
                    ' keyword on, because the first tick waits for whatever Interval the timer
                    ' already has.
                    MaxDelayRank = Convert.ToInt32(MaxTextBox.Text) * 1000
                    MinDelayRank = Convert.ToInt32(MinTextBox.Text) * 1000
                Else
                    MaxDelayRank = 2000
                    MinDelayRank = 1000
                End If
                StatusMessage.Text = "Starting check..."
                StartButton.Text = "Stop Checking"
                keywordRow = 0
                stopRequested = False
                SearchTimer.Start()
            Else
                MsgBox("Choose a profile to check!")
            End If
        Else
            ' Stopping sets stopRequested, so failed requests return at once instead of retrying,
            ' stops the timer, and sets the button and Save back as the end of a check does.
            stopRequested = True
            SearchTimer.Stop()
            SaveButton.Enabled = True
            StartButton.Text = "Start Checking"
        End If
    End Sub

    ''' <summary>
    ''' Handles one keyword per tick. The front of keywords belongs to grid row keywordRow,
    ''' because both are filled in file order and each tick removes one keyword and moves one row
    ''' forward. The three lookups run synchronously on the UI thread, so the form does not respond
    ''' until they return.
    ''' </summary>
    Private Sub checkrank(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTimer.Tick
        Dim resultG As New ArrayList
        Dim resultY As New ArrayList
        Dim resultB As New ArrayList

        Dim keyword As String 'current keyword
        Dim rankG As Integer = 0 'current rank in each search engine
        Dim rankY As Integer = 0
        Dim rankB As Integer = 0

        ' A profile with no keyword rows leaves keywords empty, and this line throws on the first
        ' tick.
        keyword = keywords.Item(0).ToString

        ' The three engines are queried one after another, and each may retry up to its
        ' proxy-count budget before checkrank continues.
        resultG = GoogleSearchAdvanced(keyword)
        resultY = YahooSearch(keyword)
        resultB = BingSearch(keyword)

        StatusMessage.Text = "Checking keyword " + keyword

        ' Applies the same trailing-slash rule used on lastWebsite at load. A link ending ".com"
        ' gains a slash, while one ending "/", ".pdf", ".doc", ".docx" or ".ppt", or containing
        ' "htt/" or "files", stays as it is. The rank is i+1, the 1-based position in the filtered
        ' link list, not on the results page.
        For i As Integer = 0 To resultG.Count - 1
            Dim thissite As String = resultG.Item(i).ToString
            If Not (Microsoft.VisualBasic.Right(thissite, 1) = "/") And thissite.IndexOf("htt/") = -1 And thissite.IndexOf("files") = -1 And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".doc") And Not (Microsoft.VisualBasic.Right(thissite, 5) = ".docx") And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".pdf") And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".ppt") Then
                thissite = thissite & "/"
            End If
            If exactMatch = True Then
                If thissite = lastWebsite Then
                    rankG = i + 1
                    Exit For
                End If
            Else
                If thissite.IndexOf(lastWebsite) <> -1 Then
                    rankG = i + 1
                    Exit For
                End If
            End If
        Next
        ' Grid columns are: 0 keyword; 1, 2 and 3 Google current, previous and top; 4, 5 and 6 the
        ' same for Yahoo; 7, 8 and 9 for Bing. A current rank of 0 means the site was not found
        ' among the links.
        ResultsGrid.Rows(keywordRow).Cells(1).Value = rankG

        ' The top rank is replaced when the new rank is found and better, or when the stored top
        ' is 0. With a stored top of 12, a new 7 stores 7, and a new 0 keeps 12. With a stored top
        ' of 0, the new rank is written even if it is 0.
        If (rankG <> 0 And rankG < CInt(ResultsGrid.Rows(keywordRow).Cells(3).Value)) Or (CInt(ResultsGrid.Rows(keywordRow).Cells(3).Value) = 0) Then
            ResultsGrid.Rows(keywordRow).Cells(3).Value = rankG
        End If

        For i As Integer = 0 To resultY.Count - 1
            Dim thissite As String = resultY.Item(i).ToString
            If Not (Microsoft.VisualBasic.Right(thissite, 1) = "/") And thissite.IndexOf("htt/") = -1 And thissite.IndexOf("files") = -1 And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".doc") And Not (Microsoft.VisualBasic.Right(thissite, 5) = ".docx") And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".pdf") And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".ppt") Then
                thissite = thissite & "/"
            End If
            If exactMatch = True Then
                If thissite = lastWebsite Then
                    rankY = i + 1
                    Exit For
                End If
            Else
                If thissite.IndexOf(lastWebsite) <> -1 Then
                    rankY = i + 1
                    Exit For
                End If
            End If
        Next
        ResultsGrid.Rows(keywordRow).Cells(4).Value = rankY

        If (rankY <> 0 And rankY < CInt(ResultsGrid.Rows(keywordRow).Cells(6).Value)) Or (CInt(ResultsGrid.Rows(keywordRow).Cells(6).Value) = 0) Then
            ResultsGrid.Rows(keywordRow).Cells(6).Value = rankY
        End If

        For i As Integer = 0 To resultB.Count - 1
            Dim thissite As String = resultB.Item(i).ToString
            If Not (Microsoft.VisualBasic.Right(thissite, 1) = "/") And thissite.IndexOf("htt/") = -1 And thissite.IndexOf("files") = -1 And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".doc") And Not (Microsoft.VisualBasic.Right(thissite, 5) = ".docx") And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".pdf") And Not (Microsoft.VisualBasic.Right(thissite, 4) = ".ppt") Then
                thissite = thissite & "/"
            End If
            If exactMatch = True Then
                If thissite = lastWebsite Then
                    rankB = i + 1
                    Exit For
                End If
            Else
                If thissite.IndexOf(lastWebsite) <> -1 Then
                    rankB = i + 1
                    Exit For
                End If
            End If
        Next
        ResultsGrid.Rows(keywordRow).Cells(7).Value = rankB

        If (rankB <> 0 And rankB < CInt(ResultsGrid.Rows(keywordRow).Cells(9).Value)) Or (CInt(ResultsGrid.Rows(keywordRow).Cells(9).Value) = 0) Then
            ResultsGrid.Rows(keywordRow).Cells(9).Value = rankB
        End If
        ' Removing the front keyword keeps it aligned with keywordRow, which advances just below.
        keywords.RemoveAt(0)

        ' The random delay becomes the wait before the next keyword.
        SearchTimer.Interval = GetRandom(MinDelayRank, MaxDelayRank)
        keywordRow = keywordRow + 1
        StatusMessage.Text = "How would you like to look today?"
        ' Finishing restores the same button and Save state as the stop branch of the start
        ' button.
        If keywords.Count = 0 Or stopRequested Then
            SaveButton.Enabled = True
            StartButton.Text = "Start Checking"
            StatusMessage.Text = "Done checking!"
            SearchTimer.Stop()
        End If

    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Try
            ' Writes to the loaded profile (oldProfile), deleting the file first so it is rebuilt
            ' from scratch.
            Dim saver As String = My.Application.Info.DirectoryPath + "\projects\" + oldProfile + ".ini"
            System.IO.File.Delete(saver)
            Dim fs As New StreamWriter(saver)
            ' lastWebsite already carries the slash added at load, so the normalized form is what
            ' gets saved.
            fs.WriteLine(lastWebsite)
            fs.WriteLine(lastGoogle)
            fs.WriteLine(lastLanguage)
            If Not exactMatch Then
                fs.WriteLine("False")
            Else
                fs.WriteLine("True")
            End If
            ' Each row becomes seven lines: keyword, Google current, Google top, Yahoo current,
            ' Yahoo top, Bing current, Bing top. The loader reads the current ranks back into the
            ' previous columns, so every save turns this check's ranks into the next load's
            ' previous ranks. The previous columns are not written. The upper bound leaves out the
            ' grid's blank entry row.
            For i = 0 To ResultsGrid.RowCount - 2
                fs.WriteLine(ResultsGrid.Rows.Item(i).Cells(0).Value)
                fs.WriteLine(ResultsGrid.Rows.Item(i).Cells(1).Value)
                fs.WriteLine(ResultsGrid.Rows.Item(i).Cells(3).Value)
                fs.WriteLine(ResultsGrid.Rows.Item(i).Cells(4).Value)
                fs.WriteLine(ResultsGrid.Rows.Item(i).Cells(6).Value)
                fs.WriteLine(ResultsGrid.Rows.Item(i).Cells(7).Value)
                fs.WriteLine(ResultsGrid.Rows.Item(i).Cells(9).Value)
            Next
            fs.Close()
            SaveButton.Enabled = False
        Catch ex As Exception
            MsgBox("Error:Line 801: Please close the selected profile file. Synolio cannot access it!")
        End Try

    End Sub

    Private Sub cbprofile_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ProfileComboBox.KeyPress
        ' Typed keys are discarded, so the combo text can only come from choosing a listed profile
        ' or from code.
        e.Handled = True
    End Sub

    Public Sub cbprofile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfileComboBox.SelectedIndexChanged

        ' The prompt appears only when there are unsaved results (Save enabled) and the name
        ' differs from the loaded profile. Cancel restores the old name. Yes saves the old profile
        ' and also restores its name, so the user has to pick the new one again. No falls through
        ' and loads the new one.
        If SaveButton.Enabled And ProfileComboBox.Text <> oldProfile Then
            Dim sure As DialogResult = MessageBox.Show("Do you want to save the existing profile first?", "Warning!", MessageBoxButtons.YesNoCancel)
            If sure = Windows.Forms.DialogResult.Cancel Then
                ProfileComboBox.Text = oldProfile
                Return
            ElseIf sure = Windows.Forms.DialogResult.Yes Then
                btnsave_Click(New Object, New EventArgs)
                ProfileComboBox.Text = oldProfile
                Return
            End If
        End If
        keywords.Clear()
        ResultsGrid.Rows.Clear()
        oldProfile = ProfileComboBox.Text
        Dim foundproject As String = My.Application.Info.DirectoryPath + "\projects\" + ProfileComboBox.Text + ".ini"
        If System.IO.File.Exists(foundproject) Then
            Dim reader As System.IO.TextReader = New StreamReader(foundproject)
            lastWebsite = reader.ReadLine
            ' The file must have at least a first line: with an empty file lastWebsite is Nothing
            ' and the IndexOf call throws. The slash rule matches the one checkrank applies to
            ' result links, so the exact comparison sees both in the same form.
            If Not (Microsoft.VisualBasic.Right(lastWebsite, 1) = "/") And lastWebsite.IndexOf("htt/") = -1 And lastWebsite.IndexOf("files") = -1 And Not (Microsoft.VisualBasic.Right(lastWebsite, 4) = ".doc") And Not (Microsoft.VisualBasic.Right(lastWebsite, 5) = ".docx") And Not (Microsoft.VisualBasic.Right(lastWebsite, 4) = ".pdf") And Not (Microsoft.VisualBasic.Right(lastWebsite, 4) = ".ppt") Then
                lastWebsite = lastWebsite & "/"
            End If
            lastGoogle = reader.ReadLine
            lastLanguage = reader.ReadLine
            Dim exactMatchLine As String = reader.ReadLine
            ' Only the exact text "False" turns off exact matching; any other value, including a
            ' missing line, turns it on.
            If exactMatchLine = "False" Then
                exactMatch = False
            Else
                exactMatch = True
            End If

            ' Reads seven-line records until the keyword line is Nothing at end of file. A record
            ' cut short leaves Nothing in the remaining fields, which show as empty cells.
            While True
                Dim keywordLine As String = reader.ReadLine
                If keywordLine Is Nothing Then
                    Exit While
                End If
                Dim googlePrev As String = reader.ReadLine
                Dim googleTop As String = reader.ReadLine
                Dim yahooPrev As String = reader.ReadLine
                Dim yahooTop As String = reader.ReadLine
                Dim bingPrev As String = reader.ReadLine
                Dim bingTop As String = reader.ReadLine
                keywords.Add(keywordLine)
                Dim n As Integer 'insert in the datagrid
                n = ResultsGrid.Rows.Add()

                ResultsGrid.Rows(n).Cells(0).Value = keywordLine
                ' Current ranks start at 0 for every engine. The previous columns take the saved
                ' current ranks, and the top columns take the saved tops.
                ResultsGrid.Rows(n).Cells(1).Value = 0
                ResultsGrid.Rows(n).Cells(2).Value = googlePrev
                ResultsGrid.Rows(n).Cells(3).Value = googleTop
                ResultsGrid.Rows(n).Cells(4).Value = 0
                ResultsGrid.Rows(n).Cells(5).Value = yahooPrev
                ResultsGrid.Rows(n).Cells(6).Value = yahooTop
                ResultsGrid.Rows(n).Cells(7).Value = 0
                ResultsGrid.Rows(n).Cells(8).Value = bingPrev
                ResultsGrid.Rows(n).Cells(9).Value = bingTop
            End While
            reader.Close()
            reader = Nothing
        Else
            ' Nothing is cleared back: the grid and keywords are already empty and oldProfile
            ' already holds the missing name.
            MsgBox("Project files are corrupted! You can try re-importing the project.")

            Return
        End If
        SaveButton.Enabled = False
    End Sub

    Private Sub btneditprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditProfileButton.Click
        If ProfileComboBox.Text = "" Then
            MsgBox("Choose a profile to delete!")
        Else
            frmeditprofile.txtprofilename.Text = ProfileComboBox.Text
            frmeditprofile.txtwebsite.Text = lastWebsite
            frmeditprofile.chkdomain.Checked = exactMatch
            frmeditprofile.google = lastGoogle
            frmeditprofile.language = lastLanguage
            Dim searchgoogle As String
            ' searchgoogle is the tail of lastGoogle from "google." on, so a base ending in
            ' google.fr gives "google.fr", which is then looked for inside each cblocal item. If
            ' "google." is absent, IndexOf gives -1 and Right returns the whole string.
            Dim googleIndex As Integer = lastGoogle.IndexOf("google.")
            searchgoogle = Microsoft.VisualBasic.Right(lastGoogle, lastGoogle.Length - googleIndex)
            For i = 0 To frmeditprofile.cblocal.Items.Count - 1
                If frmeditprofile.cblocal.Items(i).ToString.IndexOf(searchgoogle) <> -1 Then
                    frmeditprofile.cblocal.Text = frmeditprofile.cblocal.Items(i).ToString
                    Exit For
                End If
            Next
            ' Turns the stored language code back into the label shown in the edit form's list. A
            ' code not listed here leaves cblanguage unchanged.
            Select Case lastLanguage
                Case "ro"
                    frmeditprofile.cblanguage.Text = "Romanian"
                Case "us"
                    frmeditprofile.cblanguage.Text = "English (US)"
                Case "gb"
                    frmeditprofile.cblanguage.Text = "English (UK)"
                Case "au"
                    frmeditprofile.cblanguage.Text = "English (AU)"
                Case "ca"
                    frmeditprofile.cblanguage.Text = "English (CA)"
                Case "se"
                    frmeditprofile.cblanguage.Text = "Swedish"
                Case "no"
                    frmeditprofile.cblanguage.Text = "Norwegian"
                Case "fi"
                    frmeditprofile.cblanguage.Text = "Finnish"
                Case "fr"
                    frmeditprofile.cblanguage.Text = "French"
                Case "be"
                    frmeditprofile.cblanguage.Text = "Belgian"
                Case "dk"
                    frmeditprofile.cblanguage.Text = "Danish"
                Case "hu"
                    frmeditprofile.cblanguage.Text = "Hungarian"
                Case "it"
                    frmeditprofile.cblanguage.Text = "Italian"
                Case "lv"
                    frmeditprofile.cblanguage.Text = "Latvian"
                Case "nl"
                    frmeditprofile.cblanguage.Text = "Dutch"
                Case "pl"
                    frmeditprofile.cblanguage.Text = "Polish"
                Case "pt"
                    frmeditprofile.cblanguage.Text = "Portuguese"
                Case "ru"
                    frmeditprofile.cblanguage.Text = "Russian"
                Case "es"
                    frmeditprofile.cblanguage.Text = "Spanish"
                Case "cz"
                    frmeditprofile.cblanguage.Text = "Czech"
                Case "al"
                    frmeditprofile.cblanguage.Text = "Albanian"
                Case "by"
                    frmeditprofile.cblanguage.Text = "Belarus"
                Case "bg"
                    frmeditprofile.cblanguage.Text = "Bulgarian"
                Case "hr"
                    frmeditprofile.cblanguage.Text = "Croatian"
                Case "gr"
                    frmeditprofile.cblanguage.Text = "Greek"
                Case "ua"
                    frmeditprofile.cblanguage.Text = "Ukrainian"
                Case "sl"
                    frmeditprofile.cblanguage.Text = "Slovakian"
                Case "sb"
                    frmeditprofile.cblanguage.Text = "Serbian"
                Case "cn"
                    frmeditprofile.cblanguage.Text = "Chinese"
                Case "jp"
                    frmeditprofile.cblanguage.Text = "Japanese"
                Case "kr"
                    frmeditprofile.cblanguage.Text = "Korean"
                Case "in"
                    frmeditprofile.cblanguage.Text = "Indian"
                Case "br"
                    frmeditprofile.cblanguage.Text = "Brasilian"
                Case "mx"
                    frmeditprofile.cblanguage.Text = "Mexican"
                Case "xa"
                    frmeditprofile.cblanguage.Text = "Saudian"
                Case "tr"
                    frmeditprofile.cblanguage.Text = "Turkish"
                Case "ie"
                    frmeditprofile.cblanguage.Text = "Irish"
                Case "de"
                    frmeditprofile.cblanguage.Text = "German"
                Case "at"
                    frmeditprofile.cblanguage.Text = "Austrian"
                Case "ch"
                    frmeditprofile.cblanguage.Text = "Swiss"
                Case "ee"
                    frmeditprofile.cblanguage.Text = "Estonian"
                Case "lt"
                    frmeditprofile.cblanguage.Text = "Lithuanian"
                Case "si"
                    frmeditprofile.cblanguage.Text = "Slovenian"
                Case "is"
                    frmeditprofile.cblanguage.Text = "Icelandic"
                Case "nz"
                    frmeditprofile.cblanguage.Text = "English (NZ)"
                Case "za"
                    frmeditprofile.cblanguage.Text = "English (ZA)"
                Case "ar"
                    frmeditprofile.cblanguage.Text = "Argentinian"
                Case "cl"
                    frmeditprofile.cblanguage.Text = "Chilean"
                Case "co"
                    frmeditprofile.cblanguage.Text = "Colombian"
                Case "il"
                    frmeditprofile.cblanguage.Text = "Hebrew"
                Case "th"
                    frmeditprofile.cblanguage.Text = "Thai"
                Case "vn"
                    frmeditprofile.cblanguage.Text = "Vietnamese"
                Case "id"
                    frmeditprofile.cblanguage.Text = "Indonesian"
                Case "my"
                    frmeditprofile.cblanguage.Text = "Malaysian"
                Case "ph"
                    frmeditprofile.cblanguage.Text = "Filipino"
            End Select
            frmeditprofile.txtkeywords.Text = ""
            ' The grid's rows, since a check empties keywords. RowCount - 2 skips the new-row placeholder.
            For i = 0 To ResultsGrid.RowCount - 2
                frmeditprofile.txtkeywords.AppendText(ResultsGrid.Rows(i).Cells(0).Value.ToString + vbCrLf)
            Next
            If frmeditprofile.txtkeywords.Text.Length > 0 Then
                ' Removes the final vbCrLf (two characters) left after the last keyword.
                frmeditprofile.txtkeywords.Text = Microsoft.VisualBasic.Left(frmeditprofile.txtkeywords.Text, frmeditprofile.txtkeywords.Text.Length - 2)
            End If
            frmeditprofile.Visible = True
            Me.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes one line per grid row, with cell values joined by delimiter. Any delimiter inside a
    ''' value is removed so columns cannot shift: the values "red shoes", 3 and Nothing with a tab
    ''' give "red shoes&lt;tab&gt;3&lt;tab&gt;". The header line, when asked for, comes from the
    ''' column Names.
    ''' </summary>
    Private Sub exporterdatagrid(ByVal path As String, ByVal grid As DataGridView, ByVal header As Boolean, ByVal delimiter As String)
        Dim writerg As System.IO.StreamWriter
        writerg = System.IO.File.CreateText(path)
        Dim colCount As Integer = grid.Columns.Count - 1
        Dim line As String = String.Empty
        If header Then
            For i As Integer = 0 To colCount
                ' IIf puts a delimiter after every column except the last.
                line += Replace(grid.Columns(i).Name, delimiter, String.Empty) & IIf(i < colCount, delimiter, String.Empty)
            Next
            writerg.WriteLine(line)
        End If
        For row As Integer = 0 To grid.Rows.Count - 1
            line = String.Empty
            For col As Integer = 0 To colCount
                line += Replace(CStr(grid.Rows(row).Cells(col).Value), delimiter, String.Empty) & IIf(col < colCount, delimiter, String.Empty)
            Next
            writerg.WriteLine(line)
        Next
        writerg.Close()
    End Sub

    Private Sub btnsaveas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click
        ' Both choices receive the same tab-separated text; only the file name's extension
        ' differs.
        SaveDialog.Filter = "Microsoft Excel files (*.xls)|*.xls|Text documents (*.txt)|*.txt"
        SaveDialog.FileName = ""
        Dim dg2 As New DataGridView 'dg2 will contain the main table
        dg2.Rows.Clear()
        Dim cola As New DataGridViewTextBoxColumn
        Dim colb As New DataGridViewTextBoxColumn
        Dim colc As New DataGridViewTextBoxColumn
        Dim cold As New DataGridViewTextBoxColumn
        Dim cole As New DataGridViewTextBoxColumn
        Dim colf As New DataGridViewTextBoxColumn
        Dim colg As New DataGridViewTextBoxColumn
        Dim colh As New DataGridViewTextBoxColumn
        Dim coli As New DataGridViewTextBoxColumn
        Dim colj As New DataGridViewTextBoxColumn
        dg2.Columns.Add(cola)
        dg2.Columns.Add(colb)
        dg2.Columns.Add(colc)
        dg2.Columns.Add(cold)
        dg2.Columns.Add(cole)
        dg2.Columns.Add(colf)
        dg2.Columns.Add(colg)
        dg2.Columns.Add(colh)
        dg2.Columns.Add(coli)
        dg2.Columns.Add(colj)
        ' The labels are stored as the first data row of the copy, which is why the export below
        ' passes header as False.
        Dim n As Integer = dg2.Rows.Add() 'the first row is the header
        Dim i As Integer = 0
        dg2.Rows(n).Cells(0).Value = "Keyword"
        dg2.Rows(n).Cells(1).Value = "Google realtime position"
        dg2.Rows(n).Cells(2).Value = "Google previous position"
        dg2.Rows(n).Cells(3).Value = "Google top position"
        dg2.Rows(n).Cells(4).Value = "Yahoo realtime position"
        dg2.Rows(n).Cells(5).Value = "Yahoo previous position"
        dg2.Rows(n).Cells(6).Value = "Yahoo top position"
        dg2.Rows(n).Cells(7).Value = "Bing realtime position"
        dg2.Rows(n).Cells(8).Value = "Bing previous position"
        dg2.Rows(n).Cells(9).Value = "Bing top position"
        Try
            ' Copies every row of ResultsGrid, and any failure while copying is swallowed, leaving
            ' whatever rows were copied so far.
            For i = 0 To ResultsGrid.Rows.Count - 1
                n = dg2.Rows.Add()
                dg2.Rows(n).Cells(0).Value = ResultsGrid.Rows(i).Cells(0).Value
                dg2.Rows(n).Cells(1).Value = ResultsGrid.Rows(i).Cells(1).Value
                dg2.Rows(n).Cells(2).Value = ResultsGrid.Rows(i).Cells(2).Value
                dg2.Rows(n).Cells(3).Value = ResultsGrid.Rows(i).Cells(3).Value
                dg2.Rows(n).Cells(4).Value = ResultsGrid.Rows(i).Cells(4).Value
                dg2.Rows(n).Cells(5).Value = ResultsGrid.Rows(i).Cells(5).Value
                dg2.Rows(n).Cells(6).Value = ResultsGrid.Rows(i).Cells(6).Value
                dg2.Rows(n).Cells(7).Value = ResultsGrid.Rows(i).Cells(7).Value
                dg2.Rows(n).Cells(8).Value = ResultsGrid.Rows(i).Cells(8).Value
                dg2.Rows(n).Cells(9).Value = ResultsGrid.Rows(i).Cells(9).Value
            Next
        Catch ex As Exception

        End Try
        ' Cancelling returns before any file is touched.
        If SaveDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return
        Dim path As String = SaveDialog.FileName
        If System.IO.File.Exists(path) Then
            System.IO.File.Delete(path)
        End If
        Try
            exporterdatagrid(path, dg2, False, vbTab)
        Catch msg As Exception
            MsgBox("Can't save the txt file! Might be in use by another program.")
        End Try
    End Sub

    Private Sub updatechecker(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        ' The timer is stopped first so this check runs only once.
        UpdateTimer.Stop()
        Try
            Dim versionText As String
            Dim versionAddress As String = "http://updates.example/main/php/version.php"
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(versionAddress)
            Dim res As Net.WebResponse = req.GetResponse
            Dim stream As IO.Stream = res.GetResponseStream
            Dim reader As New System.IO.StreamReader(stream)
            versionText = reader.ReadToEnd()
            ' CInt throws on a non-numeric reply, and that exception, like any network failure, is
            ' swallowed by the empty Catch. A reply of "121" against appVersion 120 triggers the
            ' prompt.
            Dim latestVersion As Integer = CInt(versionText)
            If latestVersion > appVersion Then
                Dim sure As MsgBoxResult
                sure = MsgBox("Found a newer version of Synolio. Please save all data and click yes.", MsgBoxStyle.YesNo, "Warning - version check")
                If sure = MsgBoxResult.Yes Then
                    If Not File.Exists(My.Application.Info.DirectoryPath + "\updater.exe") Then
                        MsgBox("I can't find the updater program! Please contact support to solve the problem.")
                    Else
                        ' When the updater exists, it is started with the "semirelease" argument
                        ' and this form closes.
                        Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "updater.exe"), "semirelease")
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
