' Stand-in for the network path to the product-advertising web service, its image host and the
' licence server: an HTTP proxy on 127.0.0.1 that answers every request itself. CONNECT to a service
' host is answered 200 and then spoken to as that host over TLS; plain http requests arrive with
' absolute URIs.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module Proxy

    Private m_Cert As X509Certificate2

    Public Sub Run(ByVal port As Integer, ByVal cert As X509Certificate2)
        m_Cert = cert
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("ServiceStandIn listening on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                Dim tlsHost As String = Nothing
                Do
                    Dim req As HttpRequest = HttpRequest.Read(stream)
                    If req Is Nothing Then Exit Do
                    If req.Method = "CONNECT" Then
                        Dim host As String = req.Target.Split(":"c)(0).ToLowerInvariant()
                        If Not ProductService.IsServiceHost(host) Then
                            WriteResponse(stream, 502, "text/plain", Encoding.ASCII.GetBytes("no such host"))
                            Exit Do
                        End If
                        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                        stream.Write(head, 0, head.Length)
                        Dim ssl As New SslStream(stream, False)
                        ' Whatever host the client named in CONNECT, the handshake presents the
                        ' one certificate loaded from server.pfx, while the real service hosts
                        ' each present their own. A client that connects here must therefore
                        ' accept this certificate for every service host, or the TLS handshake
                        ' fails and the connection ends in the catch below.
                        ssl.AuthenticateAsServer(m_Cert, False, SslProtocols.Tls12 Or SslProtocols.Tls11 Or SslProtocols.Tls, False)
                        stream = ssl
                        tlsHost = host
                        Continue Do
                    End If
                    Dim host2 As String, pathAndQuery As String
                    If tlsHost IsNot Nothing Then
                        host2 = tlsHost
                        pathAndQuery = req.Target
                    Else
                        Dim u As New Uri(req.Target)
                        host2 = u.Host.ToLowerInvariant()
                        pathAndQuery = u.PathAndQuery
                    End If
                    Dim status As Integer = 404, contentType As String = "text/plain", body As Byte() = Encoding.ASCII.GetBytes("not found")
                    If ProductService.IsServiceHost(host2) AndAlso pathAndQuery.StartsWith("/onca/soap") AndAlso req.Method = "POST" Then
                        Dim reply As String = ""
                        status = ProductService.Handle(host2, Encoding.UTF8.GetString(req.Body), reply)
                        contentType = "text/xml; charset=utf-8"
                        body = Encoding.UTF8.GetBytes(reply)
                    ElseIf host2 = "notify.example" AndAlso pathAndQuery.StartsWith("/x/activate.aspx") Then
                        status = 200
                        body = Encoding.UTF8.GetBytes(LicenceServer.Activate(Encoding.UTF8.GetString(req.Body)))
                    Else
                        Dim jpeg As Byte() = ImageHost.GetImage(pathAndQuery)
                        If jpeg IsNot Nothing Then
                            status = 200
                            contentType = "image/jpeg"
                            body = jpeg
                        End If
                    End If
                    Console.WriteLine(req.Method & " " & host2 & pathAndQuery & " -> " & status)
                    WriteResponse(stream, status, contentType, body)
                    ' One request a connection: Mono's client, reusing a kept-alive connection, now
                    ' and then missed the reply and waited out its one-minute timeout.
                    Exit Do
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("connection ended: " & ex.Message)
        End Try
    End Sub

    Private Sub WriteResponse(ByVal stream As Stream, ByVal status As Integer, ByVal contentType As String, ByVal body As Byte())
        Dim reason As String = If(status = 200, "OK", If(status = 500, "Internal Server Error", If(status = 502, "Bad Gateway", "Not Found")))
        Dim head As String = "HTTP/1.1 " & status & " " & reason & vbCrLf &
                             "Content-Type: " & contentType & vbCrLf &
                             "Content-Length: " & body.Length & vbCrLf &
                             "Connection: close" & vbCrLf & vbCrLf
        Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(headBytes, 0, headBytes.Length)
        stream.Write(body, 0, body.Length)
        stream.Flush()
    End Sub

    ''' <summary>
    ''' One HTTP/1.1 request read from a stream: request line, headers, and a body of Content-Length
    ''' bytes. An "Expect: 100-continue" is answered before the body is read.
    ''' </summary>
    Private Class HttpRequest
        Public Method As String
        Public Target As String
        Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Body As Byte() = New Byte() {}

        Public Shared Function Read(ByVal stream As Stream) As HttpRequest
            Dim line As String = ReadLine(stream)
            If String.IsNullOrEmpty(line) Then Return Nothing
            Dim parts As String() = line.Split(" "c)
            Dim req As New HttpRequest With {.Method = parts(0), .Target = parts(1)}
            Do
                line = ReadLine(stream)
                If String.IsNullOrEmpty(line) Then Exit Do
                Dim colon As Integer = line.IndexOf(":"c)
                req.Headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Loop
            If req.Headers.ContainsKey("Expect") AndAlso req.Headers("Expect").ToLowerInvariant() = "100-continue" Then
                Dim cont As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                stream.Write(cont, 0, cont.Length)
                stream.Flush()
            End If
            If req.Headers.ContainsKey("Content-Length") Then
                ReDim req.Body(CInt(req.Headers("Content-Length")) - 1)
                Dim got As Integer = 0
                While got < req.Body.Length
                    Dim n As Integer = stream.Read(req.Body, got, req.Body.Length - got)
                    If n = 0 Then Return Nothing
                    got += n
                End While
            End If
            Return req
        End Function

        Private Shared Function ReadLine(ByVal stream As Stream) As String
            Dim bytes As New List(Of Byte)
            Do
                Dim b As Integer = stream.ReadByte()
                If b < 0 Then Return If(bytes.Count = 0, Nothing, Encoding.ASCII.GetString(bytes.ToArray()))
                If b = 10 Then Exit Do
                If b <> 13 Then bytes.Add(CByte(b))
            Loop
            Return Encoding.ASCII.GetString(bytes.ToArray())
        End Function
    End Class

End Module
