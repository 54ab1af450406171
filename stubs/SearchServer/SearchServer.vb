' Stand-in search server for this machine, which reaches no search engine. On 127.0.0.1 it answers
' what the rank tracker asks of Google, Yahoo and Bing, and the update check's version request, when
' they are sent to it as a proxy (http_proxy, or a proxy of the proxy manager): the absolute address
' in the request line names the engine. It searches its own small index, index.txt beside it (a line
' a page: the engines that list it, G, Y and B, its address and its words), for the query's words,
' and answers a result page in the engine's shape, with some of the engine's own links among the
' results. The version it announces is the number in version.txt beside it, 120 when there is none.
' Start: mono SearchServer.exe [port]   (port 8089 when none is given)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class SearchServer
    Private ReadOnly listener As TcpListener
    Private ReadOnly pages As New List(Of String())

    Public Shared Sub Main(ByVal args As String())
        Dim server As New SearchServer(If(args.Length > 0, CInt(args(0)), 8089))
        Console.WriteLine("Search stand-in listening on 127.0.0.1:" & server.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub New(ByVal port As Integer)
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "index.txt"))
            If line.Trim() <> "" Then pages.Add(line.Split(New Char() {" "c}, 3, StringSplitOptions.RemoveEmptyEntries))
        Next
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim accepter As New Thread(AddressOf Accept) With {.IsBackground = True}
        accepter.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Accept()
        Do
            ThreadPool.QueueUserWorkItem(AddressOf Answer, listener.AcceptTcpClient())
        Loop
    End Sub

    Private Sub Answer(ByVal state As Object)
        Try
            Using client As TcpClient = CType(state, TcpClient), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Dim host As String = ""
                Dim header As String = reader.ReadLine()
                Do While header <> ""
                    If header.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = header.Substring(5).Trim()
                    header = reader.ReadLine()
                Loop
                Dim body As String = Page(New Uri(If(target.StartsWith("/"), "http://" & host & target, target)))
                Dim status As String = If(body Is Nothing, "404 Not Found", "200 OK")
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(If(body, status))
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
                    "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(bytes, 0, bytes.Length)
            End Using
        Catch ex As Exception
            Console.WriteLine("Search stand-in: " & ex.Message)
        End Try
    End Sub

    ' The answer to one address: the version number, an engine's result page, or Nothing.
    Private Function Page(ByVal address As Uri) As String
        If address.Host = "updates.example" Then
            Dim versionFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")
            Return If(File.Exists(versionFile), File.ReadAllText(versionFile).Trim(), "120")
        End If
        Dim engine As String = If(address.Host.Contains("google."), "G", If(address.Host.Contains("yahoo."), "Y", If(address.Host.Contains("bing."), "B", "")))
        If engine = "" OrElse address.AbsolutePath <> "/search" Then Return Nothing
        Dim query As String = ""
        For Each pair As String In address.Query.TrimStart("?"c).Split("&"c)
            If pair.StartsWith(If(engine = "Y", "p=", "q=")) Then query = Uri.UnescapeDataString(pair.Substring(2).Replace("+", " "))
        Next
        Dim words As String() = query.ToLowerInvariant().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' The pages that the engine lists with most of the query's words first, then in index order.
        Dim found = From entry In pages Where entry(0).Contains(engine)
                    Let score = words.Count(Function(w) (" " & entry(2) & " ").Contains(" " & w & " "))
                    Where score > 0 Order By score Descending Select entry(1)
        Dim q As String = Uri.EscapeDataString(query)
        Dim head, item, tail As String
        Select Case engine
            Case "G"
                head = "<a href=""/"">Google</a> <a href=""#main"">Skip</a> <a href=""http://maps.google.com/maps?q=" & q & """>Maps</a>"
                item = "<div class=""g""><h3><a href=""{0}"">{0}</a></h3><cite>{0}</cite> <a href=""http://translate.google.com/translate?u={0}"">Translate this page</a></div>"
                tail = "<a href=""/search?q=" & q & "&amp;start=100"">Next</a>"
            Case "Y"
                head = "<a href=""https://www.yahoo.com/"">Yahoo</a> <a href=""/search?p=" & q & "&amp;fr=sfp"">Web</a><ol>"
                item = "<li><a href=""{0}"">{0}</a> <a href=""http://cc.bingj.com/webcache.aspx?q=" & q & """>Cached</a></li>"
                tail = "</ol><a href=""/search?p=" & q & "&amp;b=101"">Next</a>"
            Case Else
                head = "<a href=""/"">Bing</a> <a href=""http://www.microsoft.com/privacy"">Privacy</a>"
                item = "<li class=""b_algo""><h2><a href=""{0}"">{0}</a></h2> <a href=""http://cc.bingj.com/webcache.aspx?d=" & q & """>Cached</a></li>"
                tail = "<a href=""/search?q=" & q & "&amp;first=11"">Next</a> <a href=""http://www.microsofttranslator.com/"">Translator</a>"
        End Select
        Dim html As New StringBuilder("<html><body>" & head)
        For Each url As String In found
            html.AppendFormat(item, url)
        Next
        Return html.Append(tail & "</body></html>").ToString()
    End Function
End Class
