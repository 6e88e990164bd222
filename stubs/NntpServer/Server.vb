' Stands in for the usenet provider: an NNTP news server that the player reaches at gConfig.Provider
' and gConfig.Port (Downloads, UpdateData, the settings dialog's connection test). It listens on
' 127.0.0.1, accepts one account, and serves the spool built from a fixtures folder (Spool.vb) with
' the commands the player sends: AUTHINFO USER/PASS, HELP, GROUP, XOVER, BODY and QUIT.
' Usage: mono NntpServer.exe <port> <fixtures folder> <user> <password>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Server
    ' Article bytes go out one byte per character.
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Private TheSpool As Spool
    Private AccountUser As String
    Private AccountPassword As String

    Sub Main(ByVal args() As String)
        If args.Length <> 4 Then
            Console.Error.WriteLine("usage: mono NntpServer.exe <port> <fixtures folder> <user> <password>")
            Environment.Exit(2)
        End If
        TheSpool = New Spool(args(1))
        AccountUser = args(2)
        AccountPassword = args(3)

        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        For Each g As NewsGroup In TheSpool.Groups.Values
            Console.WriteLine(g.GroupReply)
        Next
        Console.WriteLine("NNTP stand-in listening on 127.0.0.1:" & args(0))
        Dim clientNo As Integer = 0
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            clientNo += 1
            Dim id As Integer = clientNo
            Dim t As New Thread(Sub() Serve(client, id))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient, ByVal id As Integer)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Latin1)
            ' Each reply goes out in one write, so that the player's 2048-byte reads split it
            ' where Spool.EncodeSong expects.
            Dim send As Action(Of String) = Sub(text As String)
                                                 Dim bytes() As Byte = Latin1.GetBytes(text)
                                                 stream.Write(bytes, 0, bytes.Length)
                                             End Sub
            Dim userGiven As String = Nothing
            Dim loggedIn As Boolean = False
            Dim group As NewsGroup = Nothing
            Try
                send("200 UMP stand-in news server ready" & vbCrLf)
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim words() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If words.Length = 0 Then Continue Do
                    Dim cmd As String = words(0).ToUpperInvariant
                    Dim arg As String = If(words.Length > 1, words(1), "")
                    Console.WriteLine("[" & id & "] " & If(cmd = "AUTHINFO" AndAlso arg.ToUpperInvariant = "PASS", "AUTHINFO PASS ****", line))

                    If cmd = "QUIT" Then
                        send("205 Closing connection" & vbCrLf)
                        Exit Do
                    ElseIf cmd = "AUTHINFO" AndAlso arg.ToUpperInvariant = "USER" Then
                        userGiven = If(words.Length > 2, words(2), "")
                        loggedIn = False
                        send("381 Password required" & vbCrLf)
                    ElseIf cmd = "AUTHINFO" AndAlso arg.ToUpperInvariant = "PASS" Then
                        If userGiven Is Nothing Then
                            send("482 Authentication commands issued out of sequence" & vbCrLf)
                        ElseIf userGiven = AccountUser AndAlso If(words.Length > 2, words(2), "") = AccountPassword Then
                            loggedIn = True
                            send("281 Authentication accepted" & vbCrLf)
                        Else
                            userGiven = Nothing
                            send("481 Authentication failed" & vbCrLf)
                        End If
                    ElseIf Not loggedIn Then
                        send("480 Authentication required" & vbCrLf)
                    ElseIf cmd = "HELP" Then
                        send(Spool.MultiLine("100 Help text follows", {"AUTHINFO USER name", "AUTHINFO PASS password", "BODY number", "GROUP newsgroup", "HELP", "QUIT", "XOVER first-last"}))
                    ElseIf cmd = "GROUP" Then
                        Dim found As NewsGroup = Nothing
                        If TheSpool.Groups.TryGetValue(arg, found) Then
                            group = found
                            send(group.GroupReply & vbCrLf)
                        Else
                            send("411 No such newsgroup" & vbCrLf)
                        End If
                    ElseIf cmd = "XOVER" OrElse cmd = "BODY" Then
                        Dim range() As String = arg.Split("-"c)
                        Dim first, last As Integer
                        If group Is Nothing Then
                            send("412 No newsgroup selected" & vbCrLf)
                        ElseIf Not Integer.TryParse(range(0), first) OrElse (cmd = "BODY" AndAlso range.Length > 1) OrElse (range.Length > 1 AndAlso range(1) <> "" AndAlso Not Integer.TryParse(range(1), last)) Then
                            ' BODY or XOVER with no number gets 501 here, since an empty first
                            ' field does not parse; in NNTP either one without an argument works
                            ' on the current article, which this stub never tracks.
                            send("501 Syntax error" & vbCrLf)
                        ElseIf cmd = "XOVER" Then
                            If range.Length = 1 Then last = first
                            If range.Length > 1 AndAlso range(1) = "" Then last = Integer.MaxValue
                            send(Spool.MultiLine("224 Overview information follows", group.Articles.Values.Where(Function(a) a.Number >= first AndAlso a.Number <= last).Select(Function(a) a.Overview)))
                        ElseIf group.Articles.ContainsKey(first) Then
                            send(group.Articles(first).BodyReply)
                        Else
                            send("423 No article with that number" & vbCrLf)
                        End If
                    Else
                        ' Every other command, such as ARTICLE, HEAD, LIST or NEXT, which NNTP
                        ' servers answer, gets 500 here.
                        send("500 Unknown command" & vbCrLf)
                    End If
                Loop
            Catch ex As IOException
                ' The client went away.
            End Try
        End Using
    End Sub
End Module
