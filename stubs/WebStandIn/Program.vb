' Stand-in for the web hosts (Google, Bing, Wordtracker, the ad service): an HTTP proxy on 127.0.0.1 that answers for them.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading

''' <summary>
''' Arguments: port (0 picks a free one, default 8118), data file (default standin-data.txt beside
''' the exe), certificate .pfx (default cert/standin.pfx of the project folder). Prints
''' "WebStandIn listening on 127.0.0.1:&lt;port&gt;" when ready.
''' </summary>
Module Program
    Private m_cert As X509Certificate2

    Sub Main(ByVal args() As String)
        Dim exeDir As String = AppDomain.CurrentDomain.BaseDirectory
        StandInData.Load(If(args.Length > 1, args(1), Path.Combine(exeDir, "standin-data.txt")))
        Dim pfx As String = If(args.Length > 2, args(2), Path.Combine(exeDir, "..", "..", "..", "cert", "standin.pfx"))
        If File.Exists(pfx) Then
            m_cert = New X509Certificate2(pfx, "standin")
        Else
            Console.Error.WriteLine("No certificate at " & pfx & " (run make-cert.sh): https is refused")
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 8118))
        listener.Start()
        Console.WriteLine("WebStandIn listening on 127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
        Do
            Dim worker As New Thread(AddressOf Serve)
            worker.IsBackground = True
            worker.Start(listener.AcceptTcpClient())
        Loop
    End Sub

    ''' <summary>
    ''' Answers one request on a connection, then closes it. A CONNECT is answered 200 and the
    ''' request inside it is read over TLS as the tunnel's host.
    ''' </summary>
    Private Sub Serve(ByVal client As Object)
        Try
            Dim s As Stream = client.GetStream()
            Dim req As Request = Request.Read(s)
            If req Is Nothing Then Exit Sub
            If req.Method = "CONNECT" Then
                Dim host As String = req.Target.Split(":"c)(0)
                Request.Write(s, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                If m_cert Is Nothing Then Exit Sub
                Dim ssl As New SslStream(s)
                ssl.AuthenticateAsServer(m_cert)
                s = ssl
                req = Request.Read(s)
                If req Is Nothing Then Exit Sub
                req.Url = New Uri("https://" & host & req.Target)
            Else
                req.Url = New Uri(req.Target)
            End If
            Answer(req).WriteTo(s)
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

    Private Function Answer(ByVal req As Request) As Reply
        Dim host As String = req.Url.Host.ToLowerInvariant()
        Dim found As Reply = Nothing
        If host Like "www.google.*" AndAlso req.Url.AbsolutePath = "/search" Then
            found = New Reply(SearchEngines.Google(req))
        ElseIf host = "www.bing.com" AndAlso req.Url.AbsolutePath = "/search" Then
            found = New Reply(SearchEngines.Bing(req))
        ElseIf host = "freekeywords.wordtracker.com" Then
            found = SignInHosts.WordTracker(req)
        ElseIf host = "adwords.google.com" Then
            found = SignInHosts.AdService(req)
        End If
        Return If(found, New Reply("<html><body>Not Found</body></html>", "404 Not Found"))
    End Function
End Module
