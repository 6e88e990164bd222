' Stand-in for the outside services that UMP! reaches over the network and for the desktop browser:
' the product-advertising web service (webservices.amazon.*), its image host, the licence server
' (notify.example) and the program that Process.Start(url) opens. None of them can be had here.
'
'   mono ServiceStandIn.exe <port> <accessKeyId> <secretKey> <server.pfx> [catalog.txt]
'       HTTP proxy on 127.0.0.1:<port>; point http_proxy and https_proxy at it.
'   mono ServiceStandIn.exe open <url> [logfile]
'       the browser: appends the URL to logfile (default opened-urls.log beside the exe).
Imports System.IO

Module Program

    Function Main(ByVal args() As String) As Integer
        Dim exeDir As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        If args.Length >= 2 AndAlso args(0) = "open" Then
            Dim logFile As String = If(args.Length >= 3, args(2), Path.Combine(exeDir, "opened-urls.log"))
            File.AppendAllText(logFile, args(1) & vbLf)
            Return 0
        End If
        If args.Length < 4 Then
            Console.Error.WriteLine("usage: ServiceStandIn.exe <port> <accessKeyId> <secretKey> <server.pfx> [catalog.txt]" & vbLf &
                                    "       ServiceStandIn.exe open <url> [logfile]")
            Return 2
        End If
        ProductService.AccessKeyId = args(1)
        ProductService.SecretKey = args(2)
        Catalog.Load(If(args.Length >= 5, args(4), Path.Combine(exeDir, "catalog.txt")))
        Proxy.Run(CInt(args(0)), New Security.Cryptography.X509Certificates.X509Certificate2(args(3), "standin"))
        Return 0
    End Function

End Module
