' Stand-in for the video site the program talks to: a tiny HTTP server on 127.0.0.1,
' reached as an HTTP proxy (absolute URIs in the request line; relative paths work too).
Namespace SiteStub
Public Class Server
    Shared Sub Main(args As String()) ' SiteStub.exe PORT [USER PASSWORD]
        Start(CInt(args(0)), If(args.Length > 2, args(1), Nothing), If(args.Length > 2, args(2), Nothing))
        Console.WriteLine("listening on 127.0.0.1:" & args(0)) : Console.Out.Flush()
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Shared Property ChunkDelay As Integer = 5 ' ms slept after each 16 KB media chunk
    Public Shared ReadOnly MissingThumbnails As New HashSet(Of String) ' ids whose thumbnail is answered with 404
    Public ReadOnly Property Port As Integer
    Private ReadOnly listener As TcpListener, auth As String, log As New List(Of String)
    Private running As Boolean = True

    ' port 0 = any free port (see Port); user Nothing = no proxy authentication
    Public Shared Function Start(port As Integer, Optional user As String = Nothing, Optional password As String = Nothing) As Server
        Return New Server(port, user, password)
    End Function

    Private Sub New(port As Integer, user As String, password As String)
        If user IsNot Nothing Then auth = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(user & ":" & password))
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Me.Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        Call New Thread(AddressOf AcceptLoop) With {.IsBackground = True}.Start()
    End Sub

    ' a copy, taken under a lock, of the request lines received so far
    Public ReadOnly Property Requests As List(Of String)
        Get
            SyncLock log
                Return New List(Of String)(log)
            End SyncLock
        End Get
    End Property

    Public Sub [Stop]()
        running = False
        listener.Stop()
    End Sub

    Private Sub AcceptLoop()
        While running
            Try
                Dim c = listener.AcceptTcpClient()
                ThreadPool.QueueUserWorkItem(Sub() Handle(c))
            Catch
            End Try
        End While
    End Sub

    Private Sub Handle(c As TcpClient)
        Try
            Using c
                Dim st = c.GetStream(), rd As New StreamReader(st, Encoding.ASCII), lines As New List(Of String)
                Do
                    Dim l = rd.ReadLine()
                    If String.IsNullOrEmpty(l) Then Exit Do
                    lines.Add(l)
                Loop
                If lines.Count = 0 Then Return
                SyncLock log
                    log.Add(lines(0))
                    Console.WriteLine(lines(0)) : Console.Out.Flush()
                End SyncLock
                Dim hdr = Function(n As String) lines.Where(Function(l) l.ToLowerInvariant().StartsWith(n & ":")).Select(Function(l) l.Substring(n.Length + 1).Trim()).FirstOrDefault()
                If auth IsNot Nothing AndAlso hdr("proxy-authorization") <> auth Then
                    Send(st, "407 Proxy Authentication Required", "text/plain", {}, "Proxy-Authenticate: Basic realm=""site""")
                    Return
                End If
                Dim target = lines(0).Split(" "c)(1)
                Dim u As New Uri(If(target.StartsWith("/"), "http://localhost" & target, target))
                Dim q As New Dictionary(Of String, String)
                For Each kv In u.Query.TrimStart("?"c).Split("&"c)
                    Dim i = kv.IndexOf("="c)
                    If i > 0 Then q(kv.Substring(0, i)) = Uri.UnescapeDataString(kv.Substring(i + 1).Replace("+", " "))
                Next
                If Not Respond(st, u.AbsolutePath, Function(n) If(q.ContainsKey(n), q(n), ""), hdr("range")) Then Send(st, "404 Not Found", "text/plain", Bytes("not found"))
            End Using
        Catch ' client went away or bad request
        End Try
    End Sub

    Private Shared Function Bytes(s As String) As Byte()
        Return Encoding.UTF8.GetBytes(s)
    End Function

    ' Proxy-Connection too: Mono reads that header on a proxied connection and would otherwise send
    ' its next request down this socket after it is closed.
    Private Shared Sub Send(st As Stream, status As String, type As String, body As Byte(), Optional extra As String = Nothing, Optional slow As Boolean = False)
        Dim h = Bytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Length: " & body.Length & vbCrLf &
                      If(extra Is Nothing, "", extra & vbCrLf) & "Proxy-Connection: close" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        st.Write(h, 0, h.Length)
        For pos = 0 To body.Length - 1 Step 16384
            st.Write(body, pos, Math.Min(16384, body.Length - pos))
            If slow AndAlso ChunkDelay > 0 Then Thread.Sleep(ChunkDelay)
        Next
    End Sub

    ' answers a known address and returns True, or returns False (the caller sends 404)
    Private Shared Function Respond(st As Stream, path As String, q As Func(Of String, String), range As String) As Boolean
        Dim html = Sub(page As String) Send(st, "200 OK", "text/html; charset=utf-8", Bytes(page))
        If path = "/results" Then
            Dim page = 1
            Integer.TryParse(q("page"), page)
            ' Two results per page here, far fewer than the real site's results pages hold; a page
            ' number below 1, or one that does not parse, gives the first page.
            html(Pages.List("Search results", Video.Search(q("search_query")).Skip((Math.Max(page, 1) - 1) * 2).Take(2)))
        ElseIf path = "/most_viewed" Then
            html(Pages.List("Most viewed", Video.All.Where(Function(x) Not x.Restricted).OrderByDescending(Function(x) x.Views).Take(4)))
        ElseIf path = "/watch" Then
            Dim v = Video.Find(q("v"))
            If v Is Nothing Then Return False
            html(If(v.Restricted, "<html><body>This video may be inappropriate for some users.</body></html>", Pages.Watch(v)))
        ElseIf path.StartsWith("/vi/") AndAlso path.EndsWith("/default.jpg") Then
            Dim v = Video.Find(path.Substring(4, path.Length - 16))
            If v Is Nothing OrElse MissingThumbnails.Contains(v.Id) Then Return False
            Send(st, "200 OK", "image/png", Pages.Thumbnail(v.Id))
        ElseIf path = "/get_video" Then
            Dim v = Video.Find(q("video_id"))
            If v Is Nothing Then Return False
            Dim fmt = If(q("fmt") = "", v.Formats(0), q("fmt"))
            If Not v.Formats.Contains(fmt) Then Return False
            ' The body is pseudo-random bytes whose length depends on the id and format, not a
            ' playable video as the real site sends, though it is labelled video/x-flv.
            Dim all = MediaBytes(v.Id, fmt)
            ' Only one range of the form bytes=first- or bytes=first-last is honoured; a suffix
            ' range such as bytes=-500, which HTTP range requests allow, fails the match and gets
            ' the whole body with 200.
            Dim m = RegularExpressions.Regex.Match(If(range, ""), "bytes=(\d+)-(\d*)")
            If Not m.Success Then
                Send(st, "200 OK", "video/x-flv", all, "Accept-Ranges: bytes", True)
                Return True
            End If
            Dim a = CLng(m.Groups(1).Value), b = Math.Min(If(m.Groups(2).Value = "", Long.MaxValue, CLng(m.Groups(2).Value)), all.Length - 1)
            If a > b Then
                Send(st, "416 Range Not Satisfiable", "text/plain", {}, "Content-Range: bytes */" & all.Length)
                Return True
            End If
            Dim part(CInt(b - a)) As Byte
            Array.Copy(all, a, part, 0, part.Length)
            Send(st, "206 Partial Content", "video/x-flv", part, "Accept-Ranges: bytes" & vbCrLf & "Content-Range: bytes " & a & "-" & b & "/" & all.Length, True)
        Else
            Return False
        End If
        Return True
    End Function

    Friend Shared Function Hash(s As String) As Long
        Dim h As Long = 5381
        For Each ch In s
            h = (h * 33 + AscW(ch)) And &H7FFFFFFFL
        Next
        Return h
    End Function

    ' the exact bytes served for /get_video?video_id=id&fmt=fmt (deterministic, 210-530 KB)
    Public Shared Function MediaBytes(id As String, fmt As String) As Byte()
        Dim x = Hash(id & "&" & fmt)
        Dim data(210000 + Math.Max(0, Array.IndexOf({"240", "360", "720", "4", "3", "128"}, fmt)) * 60000 + CInt(Hash(id) Mod 20000) - 1) As Byte
        For i = 0 To data.Length - 1
            x = (x * 1103515245 + 12345) And &H7FFFFFFFL
            data(i) = CByte((x >> 16) And 255)
        Next
        Return data
    End Function
End Class
End Namespace
