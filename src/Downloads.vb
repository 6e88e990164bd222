Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports UMP.DataAccess


Partial Public Class Downloads
    Private downBuffer(2047) As Byte
    Private byteSendInfo(2047) As Byte
    Private nntpClient As TcpClient
    Private strRemote As NetworkStream
    Private Response As String
    Private bytesSize As Integer
    Private firstID As Integer
    Private lastID As Integer
    Private currentNewsgroup As String
    Private NewChunk As String

    ''' <summary>
    ''' Connects, authenticates, selects the group, fetches every article listed in oParts in
    ''' order, then decodes them into oPlay. If any part still fails after its retries, the song
    ''' is marked unavailable and decoding is skipped. The connection is closed on every path.
    ''' </summary>
    Public Sub DownloadMP3(ByVal oParts As String, ByVal oNewsGroup As String, ByVal oOffset As Integer, ByVal oPlay As UMPPlayList, ByRef worker As System.ComponentModel.BackgroundWorker)
        Dim MessageRequested() As String = Split(oParts, ",")
        Dim BufferColl As New Collection
        Dim strArticleBody As String
        Dim i As Integer
        Dim MinPart As Integer
        MinPart = frmMain.btnPlay.Tag

        i = 1

        ' Each step needs the previous one to have succeeded; a failure jumps straight to the
        ' cleanup label. A server that needs no login, with no username or password set, is not
        ' sent one, as in TestNNTP.
        If TryConnect(gConfig.Provider, gConfig.Port) = False Then GoTo CloseConnection
        If gConfig.UserName <> "" And gConfig.Password <> "" Then
            If SendUsername(gConfig.UserName) = False Then GoTo CloseConnection
            If SendPassword(gConfig.Password) = False Then GoTo CloseConnection
        End If
        If SetGroup(oNewsGroup) = False Then GoTo CloseConnection

        ' The part count is reported negated, set apart from the positive per-part progress
        ' values that follow.
        worker.ReportProgress(MessageRequested.Count * -1)
        For Each MessageID In MessageRequested
            Dim Tries As Integer = 0
            ' Each article gets up to six attempts: the sixth failure has Tries = 6, which
            ' passes the > 5 test.
            Do
                Tries += 1
                strArticleBody = ""
                If FetchArticle(CInt(MessageID), strArticleBody) = False Then
                    If Tries > 5 Then
                        oPlay.NotAvailable = True
                        GoTo CloseConnection
                    Else
                        Continue Do
                    End If
                End If

                Exit Do
            Loop
            ' Parts are kept in request order, since both decoders read them as one continuous
            ' stream.
            BufferColl.Add(strArticleBody)
            MessageID = Nothing
            i += 1
            worker.ReportProgress(i)
        Next
        If BufferColl.Count > 0 Then
            ' The format is decided from the first part only. A full uuencoded line starts
            ' with "M" (45 bytes + 32), which is why a line beginning with M is required as
            ' well as a begin line.
            If Left(BufferColl(1), 10).Contains("=ybegin") Then
                yDecode(BufferColl, oPlay)
            ElseIf (Left(BufferColl(1), 6) = "begin " Or BufferColl(1).ToString.Contains(vbNewLine & "begin")) And BufferColl(1).ToString.Contains(vbNewLine & "M") Then
                uuDecode(BufferColl, oPlay)
            End If
        End If

' Reached on success and on every failure, so the session always ends with QUIT and the buffers
' are dropped.
CloseConnection:
        Disconnect()
        BufferColl.Clear()
        FlushMemory()
    End Sub

    ''' <summary>
    ''' Decodes yEnc parts into oPlay.StreamData, and also into oPlay.Reverse when reverse play
    ''' is on. The output array is sized once from the first valid size= header, and each =ypart
    ''' moves the write position within that size.
    ''' </summary>
    Private Shared Sub yDecode(ByVal oBuffer As Collection, ByVal oPlay As UMPPlayList)
        Dim Lines() As String
        Dim Parts() As String
        Dim i As Integer
        Dim s As String = ""
        Dim p As String = ""
        Dim l As Integer = 0
        Dim key As Boolean
        Dim lLen As Long
        Dim lSize As Long
        Dim lCurrentPos As Long
        Dim lPart As Long
        Dim fileData() As Byte
        Dim strFileName As String = ""
        Dim lMaxSize As Long = 0

        lCurrentPos = 0
        lLen = 0
        lSize = 0
        lPart = 0

        ' Encoded text is never shorter than the data it carries, so the total text length
        ' caps any believable size= value and keeps a bogus header from allocating a huge
        ' array.
        For c As Integer = 1 To oBuffer.Count
            If oBuffer.Item(c) IsNot Nothing Then
                lMaxSize += CStr(oBuffer.Item(c)).Length
            End If
        Next

        ' When a header field is malformed its assignment fails and execution resumes at the
        ' next statement, leaving the earlier value in place.
        On Error Resume Next
        For c As Integer = 1 To oBuffer.Count
            Lines = Split(oBuffer.Item(c), vbNewLine)

            For Each m In Lines
                s = m
                If Left(s, 2) = "=y" Then
                    s = Right(s, Len(s) - 2)
                    p = LCase(Split(s, " ")(0))
                    Select Case p
                        Case "begin"
                            Parts = Split(s, " ")
                            For Each part In Parts
                                If part.Contains("=") Then
                                    Select Case Split(part, "=")(0)
                                        Case "line"
                                            l = CInt(Split(part, "=")(1))
                                        Case "size"
                                            ' Only the first valid size is used; later =ybegin
                                            ' lines in multi-part posts do not resize or clear
                                            ' the array.
                                            If lSize = 0 Then
                                                Dim lHeaderSize As Long = CLng(Split(part, "=")(1))
                                                If lHeaderSize > 0 AndAlso lHeaderSize <= lMaxSize Then
                                                    lSize = lHeaderSize
                                                    lLen = lSize - 1
                                                    ReDim fileData(lSize - 1)
                                                End If
                                            End If
                                        Case "name"
                                            ' The name is everything after "name=" because file
                                            ' names may contain spaces. Only the last path
                                            ' component is kept; InStrRev returns 0 when there
                                            ' is no backslash, so the whole name stays.
                                            strFileName = Split(s, "name=")(1)
                                            strFileName = Replace(strFileName, """", "")
                                            strFileName = Replace(strFileName, "/", "\")
                                            strFileName = Right(strFileName, Len(strFileName) - InStrRev(strFileName, "\"))

                                            If Len(strFileName) = 0 Then
                                                strFileName = "Output.txt"
                                            End If
                                        Case "part"
                                            lPart = CLng(Split(part, "=")(1))
                                    End Select

                                End If
                            Next
                        Case "end"
                            ' Only the =yend of the last part emits the stream; earlier parts'
                            ' =yend lines are ignored so later parts can still fill in.
                            If c = oBuffer.Count Then
                                oPlay.StreamData = New System.IO.MemoryStream(CInt(lSize))
                                oPlay.StreamData.Write(fileData, 0, CInt(lSize))
                                oPlay.StreamData.Position = 0
                                If gPrefs.Reverse Then
                                    ' MemoryStream.Write has already copied the forward bytes,
                                    ' so reversing the same array leaves StreamData in forward
                                    ' order.
                                    Array.Reverse(fileData)
                                    oPlay.Reverse = New System.IO.MemoryStream(CInt(lSize))
                                    oPlay.Reverse.Write(fileData, 0, CInt(lSize))
                                    oPlay.Reverse.Position = 0
                                End If
                                ReDim fileData(0)
                            End If
                        Case "part"
                            Parts = Split(s, " ")
                            For Each part In Parts
                                If InStr(part, "=") > 0 Then
                                    Select Case Split(part, "=")(0)
                                        Case "begin"
                                            ' =ypart offsets are 1-based; subtracting 1 gives
                                            ' the array index.
                                            lCurrentPos = CLng(Split(part, "=")(1)) - 1
                                        Case "end"
                                            lLen = CLng(Split(part, "=")(1)) - 1
                                    End Select

                                End If
                            Next
                    End Select

                ElseIf l > 0 And lSize > 0 And Len(strFileName) > 0 Then

                    ' Data lines are decoded only after a =ybegin gave line, size and name. A
                    ' write past the array end stops the line instead of raising.
                    While Len(s) <> 0
                        If lCurrentPos < 0 OrElse fileData Is Nothing OrElse lCurrentPos >= fileData.Length Then Exit While
                        fileData(lCurrentPos) = CByte(Asc(Left(s, 1)))
                        ' 61 is "=", the yEnc escape; it writes nothing and flags the next
                        ' character.
                        If fileData(lCurrentPos) = 61 Then
                            key = True
                        Else
                            If key = True Then
                                ' Escaped characters are first reduced by 64 (adding 192 mod
                                ' 256), then every character by 42 (adding 214). Example: "k"
                                ' (107) gives 65 ("A"); "=}" gives 125 - 64 - 42 = 19.
                                fileData(lCurrentPos) = (fileData(lCurrentPos) + 192) Mod 256
                                key = False
                            End If

                            fileData(lCurrentPos) = (fileData(lCurrentPos) + 214) Mod 256
                            lCurrentPos += 1
                        End If
                        s = Right(s, Len(s) - 1)
                    End While
                End If

            Next
        Next
    End Sub

    ''' <summary>
    ''' Decodes the uuencoded parts joined into one text, each part on lines of its own, read
    ''' line by line through Encoding.Default.
    ''' </summary>
    Public Shared Sub uuDecode(ByVal oBuffer As Collection, ByVal oPlay As UMPPlayList)
        Dim buffSize As Integer = 1048576 '1Meg
        Dim i As Integer = 0

        Dim vSb As New System.Text.StringBuilder
        Dim vNb As New System.Text.StringBuilder
        Dim s As String = ""
        Dim Output As String = ""
        Dim j As Integer
        Dim k As Integer
        Dim numBytes As Integer

        On Error Resume Next
        For i = 1 To oBuffer.Count
            vSb.Append(oBuffer(i).ToString & vbCrLf)
        Next
        Dim msStream As New IO.MemoryStream(System.Text.Encoding.Default.GetBytes(vSb.ToString.ToCharArray))
        Dim srTemp As New IO.StreamReader(msStream, System.Text.Encoding.Default, True, buffSize)

        Dim bits() As Byte

        i = 0
        numBytes = 0
        s = srTemp.ReadLine

        Do While Not s Is Nothing
            ' The line is "begin <mode> <name>", so the name is everything after the second
            ' space.
            If s.StartsWith("begin ") Then
                j = s.IndexOf(" ")
                j = s.IndexOf(" ", j + 1)
                Output = s.Substring(j + 1).Trim
            Else
                If Output <> "" Then
                    ' An "end" line or an empty line stops reading.
                    If s <> "end" And s <> "" Then
                        j = Asc(s.Substring(0, 1))
                        ' The first data line fixes the line length. Lines whose length
                        ' character matches it are decoded, and so is any other, such as a short
                        ' last one, whose text is as long as that character says. A backtick (96)
                        ' marks a zero-length line.
                        If numBytes = 0 Then numBytes = j
                        If (j <> 96) Then
                            If j = numBytes Or s.Length = 1 + 4 * Math.Ceiling((j - 32) / 3) Then
                                ' The length character minus 32 is the byte count; for example
                                ' "M" (77) gives 45.
                                vNb.Append(uuDecoder(s.Substring(1, s.Length - 1).ToCharArray, j - 32))
                            End If
                        End If

                    Else
                        Exit Do
                    End If
                End If
            End If

            s = srTemp.ReadLine
        Loop

        oPlay.StreamData = New System.IO.MemoryStream(vNb.Length)
        ' vNb.Length is used as the byte count, which holds when the default code page maps
        ' one character to one byte.
        Dim decodedBytes() As Byte = Encoding.Default.GetBytes(vNb.ToString.ToCharArray)
        oPlay.StreamData.Write(decodedBytes, 0, vNb.Length)
        oPlay.StreamData.Position = 0
        If gPrefs.Reverse Then
            ' The forward stream has already copied decodedBytes, so StreamData keeps forward
            ' order.
            Array.Reverse(decodedBytes)
            oPlay.Reverse = New System.IO.MemoryStream(vNb.Length)
            oPlay.Reverse.Write(decodedBytes, 0, vNb.Length)
            oPlay.Reverse.Position = 0
        End If
        msStream.Close()
        msStream.Dispose()
    End Sub

    ''' <summary>
    ''' Decodes one uuencoded line body, without its length character, into numBytes characters
    ''' that each hold one byte value. Each character minus 32 carries 6 bits, so four
    ''' characters give three bytes.
    ''' </summary>
    Public Shared Function uuDecoder(ByVal Chars() As Char, ByVal numBytes As Integer) As String
        Dim K As Integer
        Dim m As System.Text.StringBuilder
        Dim fourChars(3) As Byte
        Dim threeBytes(2) As Byte

        m = New System.Text.StringBuilder

        ' A line whose length is not a multiple of four indexes past Chars and lands on
        ' errHandler, which returns the bytes decoded so far.
        On Error GoTo errHandler 'issue descovered doing this error happened

        ' Loop through the string decoding four characters at a time

        For K = 0 To Chars.Length - 1 Step 4

            ' Convert four characters into four bytes

            fourChars(0) = CByte(Asc(Chars(K)))
            fourChars(1) = CByte(Asc(Chars(K + 1)))
            fourChars(2) = CByte(Asc(Chars(K + 2)))
            fourChars(3) = CByte(Asc(Chars(K + 3)))

            ' This happens because an unknown decoder has translated
            ' the 0 length part at the end of a line into a space
            ' It is harmless because whatever it is merged with
            ' is masked out.  (I think.)

            If fourChars(0) = 96 Then fourChars(0) = 32
            If fourChars(1) = 96 Then fourChars(1) = 32
            If fourChars(2) = 96 Then fourChars(2) = 32
            If fourChars(3) = 96 Then fourChars(3) = 32

            ' Demangle the bits
            ' This technique seems hideously obscure!
            ' First byte:  6 bits from first byte, 2 from second byte
            ' Second byte:  4 bits from second, 4 from third
            ' Third byte:  2 bits from third, 6 from fourth

            threeBytes(0) = CByte(((fourChars(0) - 32) * 4) + ((fourChars(1) - 32) \ 16))
            threeBytes(1) = CByte(((fourChars(1) Mod 16) * 16) + ((fourChars(2) - 32) \ 4))
            threeBytes(2) = CByte(((fourChars(2) Mod 4) * 64) + (fourChars(3) - 32))

            ' The end of the data is indicated by a count at the

            ' beginning of the line.  The 0 in the count represents 32
            ' and the 96 stands for \. counting as 64.

            ' Deal with last line which may include extra stuff at end

            If m.Length + 3 > numBytes Then
                For j As Integer = 0 To numBytes - m.Length - 1
                    m.Append(Chr(CInt(threeBytes(j))))
                Next
            Else
                m.Append(Chr(CInt(threeBytes(0))))
                m.Append(Chr(CInt(threeBytes(1))))
                m.Append(Chr(CInt(threeBytes(2))))
            End If
        Next

errHandler:

        Return m.ToString

    End Function

    ''' <summary>
    ''' Loads a song into oPL. Registered users get it from the local library when cached;
    ''' otherwise it comes from the newsgroups, with the na.dat stream as the fallback when the
    ''' song is unavailable. With reverse play on, library files use .ump and hold the bytes
    ''' reversed, and they are reversed back on load.
    ''' </summary>
    Public Sub DownloadToStream(ByRef oPL As UMPPlayList, ByVal oOffset As Integer, ByRef worker As System.ComponentModel.BackgroundWorker)
        Dim MessageIDs As String = ""
        Dim ngroups As String = ""
        Dim strExtension As String = ""

        If gPrefs.Reverse Then
            strExtension = ".ump"
        Else
            strExtension = ".mp3"
        End If

        If ValidateRegistered() Then
            Dim strFile As String = gPrefs.Library & "\" & ValidateFilename(oPL.Artist) & "\" & ValidateFilename(oPL.Album) & "\" & ValidateFilename(oPL.SongTitle) & strExtension

            If IO.File.Exists(strFile) Then
                Dim fileStr As New System.IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read)
                ' A file of 100 bytes or less is deleted and downloaded again.
                If fileStr.Length > 100 Then
                    oPL.StreamData = New System.IO.MemoryStream(fileStr.Length)
                    Dim buffer As New System.IO.BinaryReader(fileStr)
                    Dim BytesData() As Byte = buffer.ReadBytes(fileStr.Length)
                    If gPrefs.Reverse Then
                        Array.Reverse(BytesData)
                    End If
                    oPL.StreamData.Write(BytesData, 0, fileStr.Length)
                    oPL.StreamData.Position = 0
                    oPL.IsLoaded = True
                    fileStr.Close()
                    Exit Sub
                End If
                fileStr.Close()
                IO.File.Delete(strFile)
            End If
        End If


        ' Once a song is marked unavailable it is never fetched again; the na.dat stream is
        ' played instead.
        If oPL.NotAvailable = False Then
            GetConfigData()
            GetFileInfo(oPL, MessageIDs, ngroups)
            DownloadMP3(MessageIDs, ngroups, oOffset, oPL, worker)
        End If
        worker.ReportProgress(-10000)

        ' On a cancel without unavailability nothing is loaded or saved.
        If gDownloadCancel Or oPL.NotAvailable Then
            If oPL.NotAvailable Then
                Dim strFilenNA As String = Application.StartupPath & "\na.dat"
                Dim fileStrNA As New System.IO.FileStream(strFilenNA, IO.FileMode.Open, IO.FileAccess.Read)
                oPL.StreamData = New System.IO.MemoryStream(fileStrNA.Length)
                Dim bufferNA As New System.IO.BinaryReader(fileStrNA)
                Dim BytesDataNA() As Byte = bufferNA.ReadBytes(fileStrNA.Length)
                oPL.StreamData.Write(BytesDataNA, 0, fileStrNA.Length)
                oPL.StreamData.Position = 0
                oPL.IsLoaded = True
                fileStrNA.Close()
                Exit Sub
            End If
        Else
            If Not oPL.StreamData Is Nothing Then
                If ValidateRegistered() Then
                    Dim strNewFile As String = gPrefs.Library & "\" & ValidateFilename(oPL.Artist) & "\" & ValidateFilename(oPL.Album) & "\" & ValidateFilename(oPL.SongTitle) & strExtension
                    ' An existing library file is never overwritten.
                    If Not IO.File.Exists(strNewFile) Then
                        If IO.Directory.Exists(gPrefs.Library & "\" & ValidateFilename(oPL.Artist) & "\" & ValidateFilename(oPL.Album)) = False Then
                            IO.Directory.CreateDirectory(gPrefs.Library & "\" & ValidateFilename(oPL.Artist) & "\" & ValidateFilename(oPL.Album))
                        End If
                        Dim fileStr As New System.IO.FileStream(strNewFile, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                        If gPrefs.Reverse Then
                            ' With reverse play on, the reversed stream is written, matching
                            ' the reversal done on load.
                            oPL.Reverse.WriteTo(fileStr)
                        Else
                            oPL.StreamData.WriteTo(fileStr)
                        End If

                        fileStr.Close()
                        oPL.Reverse = Nothing

                        Dim ArticleIDs() As String = Split(MessageIDs, ",")
                        ' The song's first article number, with its groups, is what gets
                        ' marked as saved.
                        MarkAsSaved(ArticleIDs(0), ngroups)
                    End If
                End If
                oPL.IsLoaded = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' ASCIIEncoding turns characters outside ASCII into "?".
    ''' </summary>
    Public Shared Function StringToByteArr(ByVal str As String) As Byte()
        Dim asciiEncoder As New ASCIIEncoding
        Return asciiEncoder.GetBytes(str)
    End Function
    ''' <summary>
    ''' Try to connect to the news server
    ''' </summary>
    ''' <param name="oServer">The news server that will be connected to</param>
    ''' <param name="oPort">The port to connect to</param>
    ''' <returns>Returns true if the connection was successful, false if the server could not be reached or is not ready.</returns>
    ''' <remarks></remarks>
    Private Function TryConnect(ByVal oServer As String, ByVal oPort As Integer) As Boolean
        Try
            'attempt to contact server    
            nntpClient = New TcpClient(oServer, oPort)
            strRemote = nntpClient.GetStream()

            'store the response
            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

            ' Only a 200 or 201 (no posting) greeting is accepted; a reply under three characters
            ' throws and also returns False.
            If Not (Response.Substring(0, 3) = "200" Or Response.Substring(0, 3) = "201") Then
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Get a list of headers for all articles currently available
    ''' </summary>
    ''' <returns>Return the list of headers</returns>
    ''' <remarks></remarks>
    Private Function GetHeaders(ByVal oBeginArticle As Integer, ByVal oEndArticle As Integer) As String()
        ' XOVER returns overview lines for the inclusive article range.
        byteSendInfo = StringToByteArr("XOVER " & Trim(oBeginArticle.ToString) & "-" & Trim(oEndArticle.ToString) & vbCrLf)
        strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)

        Me.Response = ""

        While InlineAssignHelper(bytesSize, strRemote.Read(downBuffer, 0, downBuffer.Length)) > 0
            NewChunk = Encoding.ASCII.GetString(downBuffer, 0, bytesSize)
            Response = Response & NewChunk
            ' The closing "\r\n.\r\n" may be split over the last two reads.
            If Right(Response, 5) = vbCrLf & "." & vbCrLf Then
                ' Removing the last three characters drops ".\r\n". Lines are then split on
                ' LF, so each one keeps its trailing CR.
                Response = Response.Substring(0, Response.Length - 3)
                Exit While
            End If
        End While
        Return Response.Split(vbLf)
    End Function

    ''' <summary>
    ''' Executes the authorization process by sending the username
    ''' </summary>
    ''' <param name="oUsername">Username to send</param>
    ''' <returns>Returns true if username was correct otherwise returns false.</returns>
    ''' <remarks></remarks>
    Private Function SendUsername(ByVal oUsername As String) As Boolean
        Try
            byteSendInfo = StringToByteArr("AUTHINFO USER " & oUsername & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

            ' 381 means the server wants the password next; any other reply returns False.
            If Not Response.Substring(0, 3) = "381" Then
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Uses the username from the previously sent username command and trys to access the news
    ''' server
    ''' </summary>
    ''' <param name="oPassword">Password for athentication</param>
    ''' <returns>Return True if used and pass combination are good, else false</returns>
    ''' <remarks></remarks>
    Private Function SendPassword(ByVal oPassword As String) As Boolean
        Try
            byteSendInfo = StringToByteArr("AUTHINFO PASS " & oPassword & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

            ' 281 is the only reply taken as a successful login.
            If Not Response.Substring(0, 3) = "281" Then
                Return False
            End If
        Catch ex As Exception
            Return False

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Logs off the previously connected news server and closes the connection.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Disconnect()

        ' Errors are swallowed so this can run on any failure path, even when no connection
        ' was made.
        Try
            'send QUIT command before shutdown  
            byteSendInfo = StringToByteArr("QUIT" & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            ' Create buffer array
            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            ' Notice we pase the bytes size to the GetString
            Response = Encoding.ASCII.GetString(downBuffer, 0, bytesSize)
        Catch ex As Exception
        End Try
        If nntpClient IsNot Nothing Then nntpClient.Close()
    End Sub

    ''' <summary>
    ''' Sets the current newsgroup that is being worked on, also give a min and max article numbers for that newsgroup.
    ''' </summary>
    ''' <param name="oGroup">Group to activate</param>
    ''' <returns>True if group exists and connected else false</returns>
    ''' <remarks></remarks>
    Private Function SetGroup(ByVal oGroup As String) As Boolean
        Dim nntpDetails As String()
        ' Cleared first so a failed GROUP leaves -1 and no current group.
        firstID = -1
        lastID = -1
        currentNewsgroup = ""
        Try
            byteSendInfo = StringToByteArr("GROUP " & oGroup & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            ' Create buffer array
            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            ' Notice we pase the bytes size to the GetString

            Response = Encoding.ASCII.GetString(downBuffer, 0, bytesSize)


            If Not Response.Substring(0, 3) = "211" Then
                Return False
            End If
            ' The reply is "211 count low high group"; fields 2 and 3 are the first and last
            ' article numbers.
            nntpDetails = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize).Split(" ")
            Response = ""
            firstID = Convert.ToInt32(nntpDetails(2))
            lastID = Convert.ToInt32(nntpDetails(3))
            currentNewsgroup = oGroup

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Retreives the body part of the article defined by oArticle and returns true.    
    ''' </summary>
    ''' <param name="oArticle">The Article number that is to be fetched</param>
    ''' <param name="oArticleBody">The Article body of the nessage being fetched will be given back in this.</param>
    ''' <returns>Returns true if the article could be fetched and oArticleBody contains the body.  Else function returns false and 
    ''' could not download the message.</returns>
    ''' <remarks></remarks>
    Private Function FetchArticle(ByVal oArticle As Integer, ByRef oArticleBody As String) As Boolean
        ' Reads the BODY reply chunk by chunk into msFinal. It drops the status line, the
        ' terminating ".\r\n" and the extra dot of each dot-stuffed line. NewChunk is decoded
        ' as ASCII, one character per byte, so string positions index downBuffer, while the
        ' raw bytes are what get written.
        Try
            Dim pos As Integer = 0
            Dim ChunkEnding As String = ""
            Dim LastChunk As String = ""
            Dim dotArray As New System.Collections.ArrayList
            Const okay As String = "222"

            downBuffer = New Byte(2047) {}
            byteSendInfo = StringToByteArr("BODY " & oArticle & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)

            Dim msFinal As New IO.MemoryStream

            While InlineAssignHelper(bytesSize, strRemote.Read(downBuffer, 0, downBuffer.Length)) > 0
                dotArray.Clear()

                Me.NewChunk = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

                ' Only a 222 status opens the body; any other, such as 423 (no such article in the
                ' group), is a one-line error with no closing line. Later reads are body data.
                If LastChunk = "" And Left(Me.NewChunk, 3) <> okay Then
                    Return False
                End If

                ' The closing "\r\n.\r\n" may be split over the last two reads.
                If Right(Right(LastChunk, 4) & Me.NewChunk, 5) = vbCrLf & "." & vbCrLf Then
                    '' Remove the ending double dots
                    If Me.NewChunk.Contains(vbCrLf & "..") Then
                        'we have dot place added in
                        Dim startAt As Integer = 1
                        ' found is 1-based, so found + 2 is the 0-based index of the second
                        ' dot of a "\r\n.." pair. Example: "ab\r\n..x" finds 3 and marks index
                        ' 5.
                        Do
                            Dim found As Integer = InStr(startAt, Me.NewChunk, vbCrLf & "..")
                            dotArray.Add(found + 2)
                            startAt = found + 3
                            pos = InStr(startAt, Me.NewChunk, vbCrLf & "..")
                        Loop While (pos >= 1)
                    End If
                    pos = 0

                    ' Stops five bytes short to drop the final "\r\n.\r\n"; of a last read shorter
                    ' than that, the rest is cut from what the previous read wrote. A reply that
                    ' came in one read skips its status line, as below.
                    If bytesSize < 5 Then msFinal.SetLength(msFinal.Length + bytesSize - 5)
                    For pos = If(LastChunk = "" And Left(Me.NewChunk, 3) = okay, InStr(Me.NewChunk, vbLf), 0) To bytesSize - 6
                        If dotArray.Contains(pos) Then
                            Continue For
                        End If
                        msFinal.WriteByte(downBuffer(pos))
                    Next
                    Exit While
                End If

                'the next 5 lines corrects the double dot in incomming chunk.
                If ChunkEnding <> "" Then
                    ' Catches a stuffed pair split across reads: the end of the previous chunk
                    ' tells which index of this chunk holds the dot to skip.
                    Select Case ChunkEnding
                        Case "."
                            If Me.NewChunk.Length >= 1 Then
                                If Me.NewChunk.Substring(0, 1) = "." Then
                                    dotArray.Add(0)
                                End If
                            End If
                        Case ".."
                            If Me.NewChunk.Length >= 2 Then
                                If Me.NewChunk.Substring(0, 2) = ".." Then
                                    dotArray.Add(1)
                                End If
                            End If
                        Case vbLf & ".."
                            If Me.NewChunk.Length >= 3 Then
                                If Me.NewChunk.Substring(0, 3) = vbLf & ".." Then
                                    dotArray.Add(2)
                                End If
                            End If
                    End Select
                End If

                '' Remove the ending double dots
                If Me.NewChunk.Contains(vbCrLf & "..") Then
                    'we have dot place added in
                    Dim startAt As Integer = 1
                    Do
                        Dim found As Integer = InStr(startAt, Me.NewChunk, vbCrLf & "..")
                        dotArray.Add(found + 2)
                        startAt = found + 3
                        pos = InStr(startAt, Me.NewChunk, vbCrLf & "..")
                    Loop While (pos >= 1)
                End If

                ' The first chunk opens with the 222 status line; every byte up to and
                ' including its first LF is skipped.
                If Left(Me.NewChunk, 3) = okay And LastChunk = "" Then
                    pos = 0
                    Do While pos < bytesSize
                        If pos < InStr(NewChunk, vbLf) Then
                            pos += 1
                            Continue Do
                        End If
                        If dotArray.Contains(pos) Then
                            pos += 1
                            Continue Do
                        End If
                        msFinal.WriteByte(downBuffer(pos))
                        pos += 1
                    Loop
                Else
                    pos = 0
                    Do While pos < bytesSize
                        If dotArray.Contains(pos) Then
                            pos += 1
                            Continue Do
                        End If
                        msFinal.WriteByte(downBuffer(pos))
                        pos += 1
                    Loop
                End If

                ' Records how much of "\r\n.." this chunk ended with, for the check at the
                ' start of the next chunk.
                ChunkEnding = Right(NewChunk, 3)
                If ChunkEnding = vbCrLf & "." Then
                    ChunkEnding = "."
                Else
                    ChunkEnding = Right(ChunkEnding, 2)
                    If ChunkEnding = vbCrLf Then
                        ChunkEnding = ".."
                    Else
                        ChunkEnding = Right(ChunkEnding, 1)
                        If ChunkEnding = vbCr Then
                            ChunkEnding = vbLf & ".."
                        Else
                            ChunkEnding = ""
                        End If
                    End If
                End If
                LastChunk = Me.NewChunk
            End While

            msFinal.Position = 0

            ' Windows-1252 gives one character per byte, which the decoders rely on.
            Dim strmReader As New IO.StreamReader(msFinal, System.Text.Encoding.GetEncoding(1252))
            oArticleBody = strmReader.ReadToEnd
            strmReader.Close()
            strmReader.Dispose()
            msFinal.Close()
            msFinal.Dispose()

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lets a While condition assign the read count and test it in one expression.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function

    ''' <summary>
    ''' Connects and checks the account. Without both a username and a password, it only checks
    ''' that HELP is not refused with 480. The connection is closed on every path.
    ''' </summary>
    Public Function TestNNTP(ByVal oServer As String, ByVal oPort As Integer, ByVal oUsername As String, ByVal oPassword As String) As Boolean
        'connect to server
        If TryConnect(oServer, oPort) = False Then
            Disconnect()
            Return False
        End If

        'authenticate user if username is not empty
        If (oUsername = "") Or (oPassword = "") Then
            'second, send the testing connection then display the results
            If SendTest() = False Then
                Disconnect()
                Return False
            End If
        Else
            If SendUsername(oUsername) = False Then
                Disconnect()
                Return False
            End If
            If SendPassword(oPassword) = False Then
                Disconnect()
                Return False
            End If
        End If

        Disconnect()
        Return True
    End Function

    Private Function SendTest() As Boolean
        Try
            byteSendInfo = StringToByteArr("HELP" & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            ' Create buffer array
            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            ' Notice we pase the bytes size to the GetString
            Response = Encoding.ASCII.GetString(downBuffer, 0, bytesSize)


            ' 480 means authentication is required; any other reply counts as success.
            If (Response.Substring(0, 3) = "480") Then
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Class
