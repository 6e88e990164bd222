Imports System
Imports System.IO
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Web
Imports System.Data.OleDb
Imports System.ServiceModel
Imports Ionic.Zip

''' <summary>
''' Fetches catalog updates from a Usenet server over NNTP. CheckUpdates logs in, then
''' SearchHeaderList scans one newsgroup's overview lines and queues matching articles in the
''' UpdateLog table. DownloadUpdates then fetches each queued article, yEnc-decodes it and unzips it
''' with a password derived from its queued name. UpdateCatalog writes the result into the Headers
''' and per-group part tables. All NNTP methods share one tcpClient/strRemote pair and one set of
''' response buffers, so they must run one after another.
''' </summary>
Public Class UpdateData

    ''' <summary>
    ''' Number parsed from the most recent overview line; SearchHeaderList stores it as the group's
    ''' LastHeader so the next scan starts after it.
    ''' </summary>
    Private lLastArticleRetrieved As Integer
    ''' <summary>
    ''' Group whose articles are being queued; AddToQ writes it into each UpdateLog row. It is
    ''' cleared before each GROUP attempt.
    ''' </summary>
    Private lNewsGroup As String
    ''' <summary>
    ''' Tray icon shown while the update runs; Text shows progress and Tag holds the count of
    ''' unprocessed UpdateLog rows for the "of N" part.
    ''' </summary>
    Private lIcon As New NotifyIcon
    ''' <summary>
    ''' 1-based index of the queued article currently being downloaded, used only for the progress
    ''' text.
    ''' </summary>
    Private lCounter As Integer
    ''' <summary>
    ''' Set by UpdateCatalog when a catalog insert went through; DownloadUpdates copies it to
    ''' gUpdateApplied and clears it.
    ''' </summary>
    Private lUpdatesApplied As Boolean

#Region "Public Procedures"

    ''' <summary>
    ''' Runs the whole update: connect, optional login, header scan, disconnect, then download.
    ''' Login is attempted only when both user name and password are configured. Each early exit
    ''' hides the tray icon; on the normal path DownloadUpdates hides it.
    ''' </summary>
    Public Sub CheckUpdates()
        If Not TryConnect(gConfig.Provider, gConfig.Port) Then
            lIcon.Visible = False
            Exit Sub
        End If
        If gConfig.UserName <> "" And gConfig.Password <> "" Then
            If Not SendUsername(gConfig.UserName) OrElse Not SendPassword(gConfig.Password) Then
                Disconnect()
                lIcon.Visible = False
                Exit Sub
            End If
        End If

        ' The scan needs the logged-in session; DownloadUpdates opens its own connection per
        ' article, so this one is closed first.
        SearchHeaderList()
        Disconnect()
        DownloadUpdates()
    End Sub

    ''' <summary>
    ''' Walks the configured newsgroups in LastHeader-descending order and processes only the first
    ''' group the server accepts. It fetches overview lines in batches of 5000 article numbers,
    ''' queues articles whose subject and from fields pass ValidateUser, and records the last
    ''' article number seen. An exception inside a group moves on to the next group. If no group is
    ''' accepted, the user gets the message box at the end.
    ''' </summary>
    Public Sub SearchHeaderList()

        Dim NGCollection As New Collection
        Dim NGArray() As String
        Dim i As Integer
        Dim iEnd As Integer
        Dim iStart As Integer
        Dim iStep As Integer = 5000
        Dim HeadersCollection() As String
        Dim HeaderFields() As String
        Dim strHeaderLine As String
        Dim strUID As String
        Dim bValidGroup As Boolean = False

        ' Cleared here; only UpdateCatalog sets it again.
        lUpdatesApplied = False
        lIcon.Text = "UMP! Searching For Updates"
        ' Each entry is "group,InitialHeader,LastHeader"; an empty collection, as after a failed
        ' query, leads straight to the message box below.
        Call GetNewsgroupList(NGCollection)

        For Each NGString As String In NGCollection

            ' NGArray(0) is the group name, (1) the lowest article number worth scanning, (2) the
            ' last article already scanned.
            NGArray = Split(NGString, ",")

            Try

                lNewsGroup = ""
                ' A successful GROUP also sets firstID and lastID to the server's article range.
                If Not SetGroup(NGArray(0)) Then
                    Continue For
                End If

                ' Marks the provider as usable even if the scan below later throws.
                bValidGroup = True
                iEnd = lastID
                iStart = firstID
                lNewsGroup = NGArray(0)

                ' The start is the largest of the server's first article, InitialHeader and
                ' LastHeader + 1. Example: server range 100-12000, InitialHeader 500, LastHeader
                ' 3000 gives iStart 3001.
                If CType(NGArray(1), Integer) > iStart Then
                    iStart = CType(NGArray(1), Integer)
                End If

                If CType(NGArray(2), Integer) >= iStart Then
                    iStart = CType(NGArray(2), Integer) + 1
                End If

                ' Nothing new in this group: the whole search ends here rather than trying the
                ' next group.
                If iStart > iEnd Then
                    Exit For
                End If

                ' For 3001-12000 the batches are 3001-8000 and 8001-12000; the last batch is cut
                ' off at iEnd.
                For i = iStart To iEnd Step iStep

                    If (i + iStep - 1) > iEnd Then
                        HeadersCollection = GetHeaders(i, iEnd)
                    Else
                        HeadersCollection = GetHeaders(i, i + iStep - 1)
                    End If

                    ' GetHeaders splits on LF, so each line still ends in CR, and the list
                    ' includes the status line and a trailing empty string.
                    For Each strHeaderLine In HeadersCollection

                        ' Skips the "224" overview status line that heads the reply.
                        If strHeaderLine.Length > 3 Then
                            If strHeaderLine.Substring(0, 3) = "224" Then
                                Continue For
                            End If
                        End If

                        ' Overview fields are tab-separated: article number, subject, from, and so
                        ' on.
                        HeaderFields = strHeaderLine.Split(ControlChars.Tab)

                        ' The empty piece after the final LF has no number and is skipped.
                        If HeaderFields(0) <> "" Then

                            lLastArticleRetrieved = CType(HeaderFields(0), Integer)

                            ' Only articles whose subject and from fields are both exactly 49
                            ' characters are candidates.
                            If HeaderFields(1).Length = 49 And HeaderFields(2).Length = 49 Then
                                strUID = ""
                                ' ValidateUser receives the from field first and the subject
                                ' second, and returns the UID through strUID.
                                If ValidateUser(HeaderFields(2), HeaderFields(1), strUID) Then
                                    Call AddToQ(strUID, CType(HeaderFields(0), Integer))
                                End If
                            End If
                        End If
                    Next

                Next

                ' Stores the last number seen so the next run resumes after it; the Exit For means
                ' one group per call.
                Call UpdateHeaderCount(NGArray(0), lLastArticleRetrieved)
                Exit For

            Catch ex As Exception

            End Try

        Next

        If Not bValidGroup Then
            MsgBox("Updates to your music library are not possible with your current usenet provider. UMP! requires a premium usenet provider for the best selection of music.", MsgBoxStyle.Information, "UMP! Cannot Update Music Library")
        End If

    End Sub

#End Region

#Region "Private Procedures"

    ''' <summary>
    ''' Queues one article in UpdateLog under its UID, stored in Filename, with LastLine -1 so that
    ''' UpdateCatalog applies every catalog line. Any insert error, such as a duplicate, is
    ''' swallowed.
    ''' </summary>
    Private Sub AddToQ(ByVal oSubject As String, ByVal oArticleID As Integer)

        Dim SQLWrite As String
        Dim Command As New OleDbCommand

        SQLWrite = "INSERT INTO [UpdateLog] ([Newsgroup], [ArticleNumber], [Filename], [LastLine]) VALUES (@Newsgroup, @ArticleNumber, @Filename, @LastLine)"

        ' cnParts is shared; it is opened on demand and left open for later calls.
        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        With Command
            .Parameters.Clear()
            .CommandText = SQLWrite
            .Parameters.AddWithValue("@Newsgroup", lNewsGroup)
            .Parameters.AddWithValue("@ArticleNumber", oArticleID.ToString)
            .Parameters.AddWithValue("@Filename", oSubject)
            .Parameters.AddWithValue("@LastLine", -1)
            .CommandType = CommandType.Text
            .Connection = cnParts
        End With

        Try
            Command.ExecuteNonQuery()
        Catch ex As Exception
            Console.Write("Duplicate Entry Discarded")
        End Try

        Command.Dispose()

    End Sub

    ''' <summary>
    ''' Saves a group's resume point in Newsgroups.LastHeader. Errors are swallowed, so a failed
    ''' write makes the next scan cover the same range again.
    ''' </summary>
    Private Sub UpdateHeaderCount(ByVal oNewsgroup As String, ByVal oLastHeader As Integer)

        Dim Command As New OleDbCommand
        Dim SQLWrite As String

        SQLWrite = "UPDATE [Newsgroups] SET [LastHeader] = @LastHeader WHERE [NewsGroup] = @NewsGroup"

        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        With Command
            .Parameters.Clear()
            .CommandText = SQLWrite
            .Parameters.AddWithValue("@LastHeader", oLastHeader)
            .Parameters.AddWithValue("@NewsGroup", oNewsgroup)
            .CommandType = CommandType.Text
            .Connection = cnParts
        End With

        Try
            Command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Command.Dispose()

    End Sub

    ''' <summary>
    ''' Records progress on a queued article. A positive oLastLine is the count of catalog lines
    ''' already applied. The value -2 is a sentinel that sets Processed instead, so DownloadUpdates
    ''' no longer selects the row. Rows match on newsgroup and Filename (the UID).
    ''' </summary>
    Private Sub UpdateLog(ByVal oNewsgroup As String, ByVal oFilename As String, ByVal oLastLine As Integer)

        Dim Command As New OleDbCommand
        Dim SQLWrite As String

        ' -2 can't collide with a real line count, which starts at 1.
        If oLastLine = -2 Then
            SQLWrite = "UPDATE [UpdateLog] SET [Processed] = @Processed WHERE [NewsGroup] = @NewsGroup AND [Filename] = @Filename"
        Else
            SQLWrite = "UPDATE [UpdateLog] SET [LastLine] = @LastLine WHERE [NewsGroup] = @NewsGroup AND [Filename] = @Filename"
        End If

        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        With Command
            .Parameters.Clear()
            .CommandText = SQLWrite
            If oLastLine = -2 Then
                .Parameters.AddWithValue("@Processed", True)
            Else
                .Parameters.AddWithValue("@LastLine", oLastLine)
            End If
            .Parameters.AddWithValue("@NewsGroup", oNewsgroup)
            .Parameters.AddWithValue("@Filename", oFilename)
            .CommandType = CommandType.Text
            .Connection = cnParts
        End With

        Try
            Command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Command.Dispose()


    End Sub

    ''' <summary>
    ''' Fills oCol with "group,InitialHeader,LastHeader" strings, the group with the highest
    ''' LastHeader first and ties ordered by NGCount. Trailing NUL characters are stripped from each
    ''' value. Query errors are swallowed and leave oCol as it was.
    ''' </summary>
    Private Sub GetNewsgroupList(ByRef oCol As Collection)

        Dim Command As New OleDbCommand
        Dim Adapter As OleDbDataAdapter
        Dim Table As DataTable
        Dim Row As DataRow
        Dim SQLWrite As String

        SQLWrite = "SELECT [NewsGroup], [InitialHeader], [LastHeader] FROM [NewsGroups] ORDER BY [LastHeader] DESC, [NGCount]"

        Table = New DataTable
        Adapter = New OleDbDataAdapter

        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        Try

            With Command

                .CommandText = SQLWrite
                .CommandType = CommandType.Text
                .Connection = cnParts

            End With

            With Adapter

                .SelectCommand = Command
                .Fill(Table)

                For Each Row In Table.Rows
                    oCol.Add(Row("Newsgroup").ToString.TrimEnd(Chr(0)) & "," & Row("InitialHeader").ToString.TrimEnd(Chr(0)) & "," & Row("LastHeader").ToString.TrimEnd(Chr(0)))
                Next

            End With


        Catch ex As Exception
        End Try

        Command.Dispose()

    End Sub

    ''' <summary>
    ''' Processes the unprocessed UpdateLog rows. It counts them for the progress text, then for
    ''' each row connects and logs in, selects the group, fetches the body, disconnects, and decodes
    ''' and applies it. A row is marked Processed only when DecodeAndUnzip returns True; rows that
    ''' fail stay queued for the next run. A connection or login failure stops the whole loop.
    ''' </summary>
    Public Sub DownloadUpdates()

        Dim Command As New OleDbCommand
        Dim Adapter_TotalCount As OleDbDataAdapter
        Dim Adapter_LogData As OleDbDataAdapter
        Dim DT_TotalCount As DataTable
        Dim DT_LogData As DataTable
        Dim RW_TotalCount As DataRow
        Dim RW_LogData As DataRow
        Dim SQLWrite_TotalCount As String
        Dim SQLWrite_LogData As String
        Dim ArticleColl As Collection
        Dim StrArticleBody As String

        ' GROUP BY with HAVING yields at most one row, the unprocessed count, which becomes the
        ' icon's Tag. With no unprocessed rows Tag stays unset, but the second query then returns
        ' nothing and no catalog is applied.
        SQLWrite_TotalCount = "SELECT Count(*) As TotalEntries FROM [UpdateLog] GROUP BY [Processed] HAVING [Processed] = @Processed"
        SQLWrite_LogData = "SELECT [NewsGroup], [ArticleNumber], [Filename], [LastLine] FROM [UpdateLog] WHERE [Processed] = @Processed"
        ' Restarts at 0 and is incremented before each fetch, so the first article reports as 1.
        lCounter = 0

        DT_TotalCount = New DataTable
        DT_LogData = New DataTable

        Adapter_TotalCount = New OleDbDataAdapter
        Adapter_LogData = New OleDbDataAdapter

        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        Try

            With Command

                .CommandText = SQLWrite_TotalCount
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@Processed", False)
                .Connection = cnParts

            End With

            With Adapter_TotalCount

                .SelectCommand = Command
                .Fill(DT_TotalCount)

                For Each RW_TotalCount In DT_TotalCount.Rows
                    lIcon.Tag = RW_TotalCount("TotalEntries").ToString.TrimEnd(Chr(0))
                Next

            End With

        Catch ex As Exception

        End Try

        Try

            With Command

                .CommandText = SQLWrite_LogData
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@Processed", False)
                .Connection = cnParts

            End With

            With Adapter_LogData

                .SelectCommand = Command
                .Fill(DT_LogData)

                For Each RW_LogData In DT_LogData.Rows

                    ' Each article gets its own connection, opened here and closed right after its
                    ' body is read, before the decode and database work.
                    If Not TryConnect(gConfig.Provider, gConfig.Port) Then Exit For
                    If gConfig.UserName <> "" And gConfig.Password <> "" Then
                        If Not SendUsername(gConfig.UserName) Then Exit For
                        If Not SendPassword(gConfig.Password) Then Exit For
                    End If

                    ArticleColl = New Collection
                    lCounter = lCounter + 1

                    SetGroup(RW_LogData("Newsgroup").ToString.TrimEnd(Chr(0)))

                    Try

                        StrArticleBody = ""

                        ' On a failed fetch the row stays unprocessed and the loop moves on.
                        If FetchArticle(CType(RW_LogData("ArticleNumber").ToString.TrimEnd(Chr(0)), Integer), StrArticleBody) = False Then
                            Disconnect()
                            Continue For
                        End If

                        ArticleColl.Add(StrArticleBody)
                        Disconnect()

                        ' Exceptions from decoding or unzipping, such as a wrong password, fall
                        ' into the Catch below and leave the row unprocessed.
                        If DecodeAndUnzip(ArticleColl, CType(RW_LogData("LastLine").ToString.TrimEnd(Chr(0)), Integer), RW_LogData("Filename").ToString.TrimEnd(Chr(0)), RW_LogData("Newsgroup").ToString.TrimEnd(Chr(0))) Then
                            UpdateLog(RW_LogData("Newsgroup").ToString.TrimEnd(Chr(0)), RW_LogData("Filename").ToString.TrimEnd(Chr(0)), -2)
                        End If

                        ' Copied per article, so the global flag is set even if a later row
                        ' throws.
                        If lUpdatesApplied Then
                            lUpdatesApplied = False
                            gUpdateApplied = True
                        End If

                    Catch ex As Exception

                    End Try

                Next

            End With


        Catch ex As Exception

        End Try

        DT_TotalCount.Dispose()
        DT_LogData.Dispose()
        Adapter_TotalCount.Dispose()
        Adapter_LogData.Dispose()

        ' Covers a row whose exception skipped the copy inside the loop.
        If lUpdatesApplied Then
            lUpdatesApplied = False
            gUpdateApplied = True
        End If

        ' Ends the run by hiding the tray icon.
        lIcon.Visible = False
        Command.Dispose()

    End Sub

    ''' <summary>
    ''' Turns a fetched article into catalog text. It yEnc-decodes the collected body into an
    ''' in-memory zip archive and opens it with the password GetPassword derives from the UID. It
    ''' reads only the first entry, fully into memory, and hands that text to UpdateCatalog. It
    ''' returns False only when yDecode fails; zip errors propagate to the caller.
    ''' </summary>
    Private Function DecodeAndUnzip(ByVal oCol As Collection, ByVal oLastLine As Integer, ByVal oFilename As String, ByVal oNewsgroup As String) As Boolean
        Dim MemoryStreamA As New MemoryStream
        Dim ZipStream As ZipInputStream
        Dim MemoryStreamB As New MemoryStream
        Dim e As ZipEntry
        Dim l As Integer
        Dim StrPassword As String
        Dim StrRead As String = ""
        Dim BufferByte(2048) As Byte
        Dim SR As StreamReader

        StrPassword = GetPassword(oFilename)

        ' yDecode replaces MemoryStreamA (ByRef) with the decoded stream.
        If yDecode(oCol, MemoryStreamA) = False Then
            Return False
        End If

        ZipStream = New ZipInputStream(MemoryStreamA)
        ZipStream.Password = StrPassword

        ' Only the first entry is read; Read returns that entry's data until it is used up.
        e = ZipStream.GetNextEntry()
        ' Seeds l so the loop runs at least once; Read returns 0 at the entry's end.
        l = 2048

        While l > 0
            l = ZipStream.Read(BufferByte, 0, BufferByte.Length)
            If l > 0 Then
                MemoryStreamB.Write(BufferByte, 0, l)
            End If
        End While

        ' StreamReader honours a byte-order mark and otherwise reads UTF-8.
        SR = New StreamReader(MemoryStreamB)
        ' Rewinds after the writes so ReadToEnd starts at the first byte.
        MemoryStreamB.Seek(0, SeekOrigin.Begin)
        StrRead = SR.ReadToEnd()
        SR.Close()

        Call UpdateCatalog(StrRead, oLastLine, oFilename, oNewsgroup)

        Return True

    End Function

    ''' <summary>
    ''' Decodes yEnc text held in oBuffer, one string per item, into oStream. Data lines are decoded
    ''' only after a "=ybegin" line has given line, size and name. "=ypart" sets where bytes go, and
    ''' "=yend" in the last item publishes them. Any parse error or out-of-range write returns
    ''' False.
    ''' </summary>
    Private Shared Function yDecode(ByVal oBuffer As Collection, ByRef oStream As MemoryStream) As Boolean

        Dim EscapeNext As Boolean
        Dim i As Integer
        Dim ByteArray() As Byte
        Dim Lines() As String
        Dim SplitLine() As String
        Dim FullLine As String
        Dim FirstWord As String
        Dim ILine As Integer
        Dim Part As Long
        Dim FileSize As Long
        Dim StreamEnd As Long
        Dim StreamCount As Long
        Dim WritePos As Long
        Dim filename As String
        Dim LineNumbers As Integer
        Dim EncodedLength As Long
        Dim n, w, z As Object

        FullLine = ""
        FirstWord = ""
        ILine = 0
        StreamCount = 0
        FileSize = 0
        StreamEnd = 0
        WritePos = 0
        LineNumbers = 0
        filename = ""
        EncodedLength = 0

        Try

            ' Total encoded characters. A declared size larger than this is rejected, since yEnc
            ' never encodes to fewer characters than bytes.
            For i = 1 To oBuffer.Count
                EncodedLength = EncodedLength + Len(CStr(oBuffer.Item(i)))
            Next

            For i = 1 To oBuffer.Count

                Lines = Split(oBuffer.Item(i), vbCrLf)

                For Each n In Lines

                    LineNumbers = LineNumbers + 1
                    FullLine = CType(n, String)

                    ' Control lines start with "=y"; the keyword after it is compared in lower
                    ' case.
                    If Left(FullLine, 2) = "=y" Then

                        FullLine = Right(FullLine, Len(FullLine) - 2)
                        FirstWord = LCase(Split(FullLine, " ")(0))

                        Select Case FirstWord

                            Case "begin"

                                SplitLine = Split(FullLine, " ")

                                For Each w In SplitLine
                                    If CType(w, String).Contains("=") Then
                                        Select Case Split(CType(w, String), "=")(0)
                                            Case "line"
                                                ILine = CType(Split(CType(w, String), "=")(1), Integer)
                                            Case "size"
                                                ' Only the first size= seen allocates the buffer, so
                                                ' later "=ybegin" lines don't reset it.
                                                If FileSize = 0 Then
                                                    FileSize = CType(Split(CType(w, String), "=")(1), Long)
                                                    If FileSize > EncodedLength Then
                                                        Return False
                                                    End If
                                                    StreamEnd = FileSize - 1
                                                    ReDim ByteArray(StreamEnd)
                                                End If
                                            Case "name"
                                                ' The name runs to the end of the line, so
                                                ' everything after "name=" is taken, spaces
                                                ' included. Quotes and folders are then stripped,
                                                ' keeping the text after the last backslash.
                                                filename = Split(FullLine, "name=")(1)
                                                filename = Replace(filename, Chr(34), "")
                                                filename = Replace(filename, "/", "\")
                                                filename = Right(filename, Len(filename) - (InStrRev(filename, "\")))
                                                If Len(filename) = 0 Then
                                                    filename = "Output.txt"
                                                End If
                                            Case "part"
                                                Part = CType(Split(CType(w, String), "=")(1), Long)
                                        End Select
                                    End If
                                Next

                            Case "end"

                                ' The bytes are copied out only at "=yend" in the last collection
                                ' item; without one, oStream is left as passed in.
                                If i = oBuffer.Count Then
                                    oStream = New MemoryStream(FileSize)
                                    oStream.Write(ByteArray, 0, FileSize)
                                    oStream.Position = 0
                                    ReDim ByteArray(0)
                                End If

                            Case "part"

                                SplitLine = Split(FullLine, " ")

                                For Each z In SplitLine
                                    If InStr(CType(z, String), "=") > 0 Then
                                        Select Case Split(CType(z, String), "=")(0)
                                            Case "begin"
                                                ' begin= is 1-based, so begin=1 writes from index 0.
                                                WritePos = CType(Split(CType(z, String), "=")(1), Long) - 1
                                            Case "end"
                                                StreamEnd = CType(Split(CType(z, String), "=")(1), Long) - 1
                                        End Select
                                    End If
                                Next

                        End Select

                    Else

                        ' Text lines before a complete "=ybegin" header are ignored.
                        If ILine > 0 And FileSize > 0 And Len(filename) > 0 Then
                            Do While Len(FullLine) <> 0
                                ' Stops decoding when a byte would land outside the declared size.
                                If WritePos < 0 OrElse WritePos > UBound(ByteArray) Then
                                    Return False
                                End If
                                ' Stored in place even for "="; that slot is overwritten by the
                                ' next character because WritePos doesn't advance.
                                ByteArray(WritePos) = CType(Asc(Left(FullLine, 1)), Byte)
                                ' 61 is "=", the yEnc escape: the next character also had 64
                                ' added.
                                If ByteArray(WritePos) = 61 Then
                                    EscapeNext = True
                                Else
                                    If EscapeNext Then
                                        ' Adding 192 mod 256 subtracts 64, and adding 214 mod 256
                                        ' subtracts 42. Example: "k" (107) gives 107 + 214 = 321,
                                        ' mod 256 = 65. The escaped pair "=}" gives 125 + 192 =
                                        ' 317, mod 256 = 61, then 61 + 214 = 275, mod 256 = 19.
                                        ByteArray(WritePos) = (ByteArray(WritePos) + 192) Mod 256
                                        EscapeNext = False
                                    End If
                                    ByteArray(WritePos) = (ByteArray(WritePos) + 214) Mod 256
                                    WritePos = WritePos + 1
                                End If
                                ' Drops the character just handled; the loop ends when the line is
                                ' used up.
                                FullLine = Right(FullLine, Len(FullLine) - 1)
                            Loop
                        End If

                    End If

                Next

            Next

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Applies the decompressed catalog text, one tab-separated line per song. Fields are: 0
    ''' newsgroup, 1 artist, 2 album, 3 year, 4 genre, 5 track, 6 title, 7 bitrate, 8 VBR, 9 various
    ''' flag, and 10 a comma list of the article number followed by its parts. Lines at or before
    ''' oLastLine were applied on an earlier run and are skipped. After each new line UpdateLog
    ''' stores the count, so an interrupted update resumes where it stopped.
    ''' </summary>
    Private Sub UpdateCatalog(ByVal oText As String, ByVal oLastLine As Integer, ByVal oFilename As String, ByVal oNewsgroup As String)

        Dim SplitLine() As String
        Dim CSV() As String
        Dim Part As String
        Dim Command As New OleDbCommand
        Dim Command_Parts As New OleDbCommand
        Dim TextLines() As String
        Dim line As Object
        Dim SQLWrite As String
        Dim SQLWrite_Stream As String

        TextLines = Split(oText, vbCrLf)
        Dim IndexLine As Integer = 0
        ' Date added is stored as an integer of the form yyyyMMdd.
        Dim lNow As Integer = CInt(Format(Now, "yyyyMMdd"))
        Dim PartNumber As Integer
        Dim CDLine As String = ""
        Dim StrDBConn As String = ""
        Dim StrCDTableLine As String = ""
        Dim CDTable As String = ""
        Dim DBConn_CD As OleDbConnection
        Dim ArticleID As Integer

        SQLWrite = "INSERT INTO [Headers] ([ArticleNumber], [NewsGroup], [SongTitle], [Artist], [Album], [Year], [Genre], [Track], [Bitrate], [VBR], [Various], [DoNotUse], [DateAdded]) VALUES (@ArticleNumber, @NewsGroup, @SongTitle, @Artist, @Album, @Year, @Genre, @Track, @Bitrate, @VBR, @Various, @DoNotUse, @DateAdded)"
        SQLWrite_Stream = "INSERT INTO [@NewsGroup] ([ArticleID], [ArticleNumber], [Part]) VALUES (@ArticleID, @ArticleNumber, @Part)"

        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If
        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        For Each line In TextLines

            ' Example: with Tag "5", lCounter 2 and 10 lines at IndexLine 4, the text reads
            ' "Update 2 of 5" and "40% Complete".
            lIcon.Text = "Update " & lCounter.ToString & " of " & lIcon.Tag.ToString & vbCrLf & "Current Update: " & Format((IndexLine / TextLines.Count) * 100, "##0") & "% Complete"

            ' The first empty line, including the one after a trailing CRLF, ends the catalog.
            If line = "" Then
                'IFO File is Empty.  Too small to report accurately.
                Exit For
            Else

                If (IndexLine + 1) > oLastLine Then

                    'Variables
                    SplitLine = Split(line, vbTab)
                    ' CSV(0) is the song's article number; the remaining entries are its parts.
                    CSV = Split(SplitLine(10), ",")

                    'Main Database UPDATE
                    With Command

                        .Parameters.Clear()
                        .CommandText = SQLWrite
                        .Parameters.AddWithValue("@ArticleNumber", CSV(0).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@NewsGroup", SplitLine(0).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@SongTitle", SplitLine(6).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@Artist", SplitLine(1).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@Album", SplitLine(2).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@Year", SplitLine(3).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@Genre", SplitLine(4).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@Track", SplitLine(5).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@Bitrate", SplitLine(7).TrimEnd(Chr(0)))
                        .Parameters.AddWithValue("@VBR", CBool(SplitLine(8)))
                        .Parameters.AddWithValue("@Various", CBool(SplitLine(9)))
                        .Parameters.AddWithValue("@DoNotUse", False)
                        .Parameters.AddWithValue("@DateAdded", lNow)
                        .CommandType = CommandType.Text
                        .Connection = cnConn

                    End With

                    Try
                        ' Lines without a newsgroup aren't inserted but still set the flag. A
                        ' failed insert skips the flag, but its part rows are still written.
                        If SplitLine(0) <> "" Then Command.ExecuteNonQuery()
                        lUpdatesApplied = True
                    Catch ex As Exception
                    End Try

                    If SplitLine(0) <> "" Then

                        CDLine = ""

                        ' Builds the per-group file key from the first letter of each dotted part.
                        ' For example, "alt.binaries.example" gives "abe", which names
                        ' data\abe.dat and fills the [NEWSGROUP] placeholder.
                        For Each Part In Split(SplitLine(0).TrimEnd(Chr(0)), ".")
                            CDLine = CDLine & Left(Part, 1)
                        Next

                        If Not System.IO.File.Exists(Application.StartupPath & "\data\" & CDLine & ".dat") Then
                            DataAccess.ValidatePartNewsgroup(SplitLine(0).TrimEnd(Chr(0)))
                        End If

                        StrDBConn = DataAccess.GetConnectionString("UMPNewsgroup")
                        StrDBConn = StrDBConn.Replace("[NEWSGROUP]", CDLine)
                        CDTable = DataAccess.fMapNewsgroup(SplitLine(0).TrimEnd(Chr(0)))

                        ' ValidatePartNewsgroup also runs whenever the group differs from the
                        ' previous line's, which StrCDTableLine holds.
                        If StrCDTableLine <> SplitLine(0).TrimEnd(Chr(0)) Then
                            Call DataAccess.ValidatePartNewsgroup(SplitLine(0).TrimEnd(Chr(0)))
                        End If

                        StrCDTableLine = SplitLine(0).TrimEnd(Chr(0))

                        ' A fresh connection to the group's part database is opened and closed for
                        ' each line.
                        DBConn_CD = New OleDbConnection(StrDBConn)
                        DBConn_CD.ConnectionString = StrDBConn

                        DBConn_CD.Open()
                        PartNumber = 0
                        ArticleID = CSV(0)

                        ' Part numbering starts at 1 for the article itself, which gets no row.
                        ' For example, "1000,1001,1002" inserts (1000,1001,2) and (1000,1002,3).
                        For Each Part In CSV

                            PartNumber = PartNumber + 1

                            If PartNumber > 1 Then
                                With Command_Parts
                                    .Parameters.Clear()
                                    ' The table name comes from fMapNewsgroup and is bracketed
                                    ' into the text, because table names can't be parameters.
                                    .CommandText = "INSERT INTO [" & CDTable & "] ([ArticleID], [ArticleNumber], [Part]) VALUES (@ArticleID, @ArticleNumber, @Part)"
                                    .Parameters.AddWithValue("@ArticleID", ArticleID)
                                    .Parameters.AddWithValue("@ArticleNumber", Part.TrimEnd(Chr(0)))
                                    .Parameters.AddWithValue("@Part", PartNumber)
                                    .CommandType = CommandType.Text
                                    .Connection = DBConn_CD
                                End With

                                Try
                                    ' Part insert errors, such as duplicates, are ignored row by
                                    ' row.
                                    Command_Parts.ExecuteNonQuery()
                                Catch ex As Exception
                                End Try
                            End If
                        Next
                        DBConn_CD.Close()
                    End If

                    IndexLine = IndexLine + 1
                    ' Saves progress after every applied line, so a later run resumes at the next
                    ' one.
                    UpdateLog(oNewsgroup, oFilename, IndexLine)

                Else
                    IndexLine = IndexLine + 1
                End If

            End If

        Next

        Command.Dispose()
        Command_Parts.Dispose()

    End Sub

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Shows the tray icon, with the main form's icon, as soon as the updater is created.
    ''' </summary>
    Public Sub New()
        lIcon.Icon = frmMain.Icon
        lIcon.BalloonTipTitle = "UMP! Updating Catalog"
        lIcon.Visible = True
    End Sub

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Checks a candidate article. The subject must contain ".vol01+02.PAR2", and the from field is
    ''' cut into five slices in a GUID's 8-4-4-4-12 shape. The fourth character of each slice maps
    ''' through the fixed table below to one character, and the five results must equal the from
    ''' field's first five characters. On success tUID receives the dashed string; otherwise the
    ''' function returns False and tUID is unchanged.
    ''' </summary>
    Private Function ValidateUser(ByVal oUsername As String, ByVal oSubject As String, ByRef tUID As String) As Boolean

        Dim StrPass As String
        Dim StrUID As String
        Dim StrTmp As String
        Dim Pass() As String

        If oSubject.Contains(".vol01+02.PAR2") Then

            StrUID = "" & Mid(oUsername, 29, 8) & "-" & Mid(oUsername, 37, 4) & "-" & Mid(oUsername, 41, 4) & "-" & Mid(oUsername, 45, 4) & "-" & Mid(oUsername, 15, 12) & ""
            Pass = Split(StrUID, "-")

            ' A dash inside any slice would yield more than five pieces and reject the article.
            If Pass.Count = 5 Then

                StrPass = ""

                For Each Part As String In Pass

                    StrTmp = Mid(Part, 4, 1)

                    If StrTmp = "A" OrElse StrTmp = "5" Then
                        StrPass = StrPass & "x"
                    ElseIf StrTmp = "B" OrElse StrTmp = "F" Then
                        StrPass = StrPass & "3"
                    ElseIf StrTmp = "9" Then
                        StrPass = StrPass & "a"
                    ElseIf StrTmp = "6" OrElse StrTmp = "2" Then
                        StrPass = StrPass & "o"
                    ElseIf StrTmp = "C" Then
                        StrPass = StrPass & "d"
                    ElseIf StrTmp = "4" OrElse StrTmp = "E" Then
                        StrPass = StrPass & "q"
                    ElseIf StrTmp = "0" OrElse StrTmp = "3" Then
                        StrPass = StrPass & "r"
                    ElseIf StrTmp = "8" Then
                        StrPass = StrPass & "i"
                    ElseIf StrTmp = "1" Then
                        StrPass = StrPass & "6"
                    ElseIf StrTmp = "D" OrElse StrTmp = "7" Then
                        StrPass = StrPass & "l"
                    Else
                        StrPass = StrPass & "8"
                    End If
                Next

                ' The check value is the first five characters; the slices start at position 15,
                ' so the two don't overlap.
                If StrPass = Left(oUsername, 5) Then
                    ValidateUser = True
                    tUID = StrUID
                End If

            End If

        End If

    End Function

    Private Function GetPassword(ByVal oFilename As String) As String

        Dim I As Integer
        Dim iChar As Integer
        Dim StrTemp As String = ""
        ' Upper-cased so lower-case hex digits match the cases.
        Dim StrFile As String = UCase(oFilename)

        For I = 1 To StrFile.Length

            Select Case Mid(StrFile, I, 1)
                Case "A"
                    iChar = CInt((134 + I) / 2)
                Case "B"
                    iChar = CInt((139 + I) / 2)
                Case "C"
                    iChar = CInt((132 + I) / 2)
                Case "D"
                    iChar = CInt((145 + I) / 2)
                Case "E"
                    iChar = CInt((142 + I) / 2)
                Case "F"
                    iChar = CInt((136 + I) / 2)
                Case "0"
                    iChar = CInt((135 + I) / 2)
                Case "1"
                    iChar = CInt((141 + I) / 2)
                Case "2"
                    iChar = CInt((130 + I) / 2)
                Case "3"
                    iChar = CInt((138 + I) / 2)
                Case "4"
                    iChar = CInt((144 + I) / 2)
                Case "5"
                    iChar = CInt((133 + I) / 2)
                Case "6"
                    iChar = CInt((140 + I) / 2)
                Case "7"
                    iChar = CInt((137 + I) / 2)
                Case "8"
                    iChar = CInt((131 + I) / 2)
                Case "9"
                    iChar = CInt((143 + I) / 2)
                Case Else
                    iChar = 0
            End Select

            If iChar > 0 Then
                ' Values under 100 pass unchanged, but a value of 104 keeps only "10" and becomes
                ' Chr(10).
                StrTemp = StrTemp & Chr(CType(Left(iChar.ToString, 2), Integer))
            End If

        Next

        GetPassword = StrTemp

    End Function

    ''' <summary>
    ''' ASCII encoding turns any non-ASCII character into "?"; every command sent to the server goes
    ''' through here.
    ''' </summary>
    Public Shared Function StringToByteArr(ByVal str As String) As Byte()

        Dim encoder As New ASCIIEncoding()

        StringToByteArr = encoder.GetBytes(str)

    End Function

#End Region

#Region "Private Procedures"

    ''' <summary>
    ''' Connection state shared by every NNTP method below; only one session exists at a time.
    ''' </summary>
    Private tcpClient As TcpClient
    Private strRemote As NetworkStream
    Private Response As String
    Private bytesSize As Integer
    ''' <summary>
    ''' Each single-line reply is read with one Read into this 2048-byte buffer, so it is assumed to
    ''' arrive whole.
    ''' </summary>
    Private downBuffer(2047) As Byte
    Private byteSendInfo(2047) As Byte

    ''' <summary>
    ''' Opens a new session, closing any previous client first, and accepts only the greeting codes
    ''' 200 or 201. Connection errors and greetings shorter than three characters return False.
    ''' </summary>
    Private Function TryConnect(ByVal oServer As String, ByVal oPort As Integer) As Boolean

        Try
            If tcpClient IsNot Nothing Then tcpClient.Close()
            tcpClient = New TcpClient(oServer, oPort)
            strRemote = tcpClient.GetStream()

            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

            If Response.Substring(0, 3) <> "200" And Response.Substring(0, 3) <> "201" Then
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    Private NewChunk As String
    ''' <summary>
    ''' Sends XOVER for an inclusive range and reads until the multi-line reply ends in CRLF "."
    ''' CRLF, or the server closes the stream. Callers get the status line first, then CR-terminated
    ''' lines, and an empty last element.
    ''' </summary>
    Private Function GetHeaders(ByVal oBeginArticle As Integer, ByVal oEndArticle As Integer) As String()

        With Me

            .byteSendInfo = StringToByteArr("XOVER " & Trim(oBeginArticle.ToString) & "-" & Trim(oEndArticle.ToString) & vbCrLf)
            strRemote.Write(.byteSendInfo, 0, .byteSendInfo.Length)
            .Response = ""

            ' InlineAssignHelper stores the read count and tests it in one condition.
            While InlineAssignHelper(bytesSize, strRemote.Read(downBuffer, 0, downBuffer.Length)) > 0

                .NewChunk = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

                .Response = .Response & .NewChunk

                ' The closing "\r\n.\r\n" may be split over the last two reads.
                If Right(.Response, 5) = vbCrLf & "." & vbCrLf Then
                    ' Cuts the trailing ".\r\n" but keeps the CRLF of the last overview line.
                    .Response = .Response.Substring(0, .Response.Length - 3)
                    Exit While
                End If

            End While

        End With

        Return Response.Split(ControlChars.Lf)

    End Function

    ''' <summary>
    ''' 381 means the server wants a password next; any other code or an error returns False.
    ''' </summary>
    Private Function SendUsername(ByVal oUsername As String) As Boolean

        Try
            byteSendInfo = StringToByteArr("AUTHINFO USER " & oUsername & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

            If Response.Substring(0, 3) <> "381" Then
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' 281 confirms authentication; any other code or an error returns False.
    ''' </summary>
    Private Function SendPassword(ByVal oPassword As String) As Boolean

        Try
            byteSendInfo = StringToByteArr("AUTHINFO PASS " & oPassword & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

            If Response.Substring(0, 3) <> "281" Then
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Sends QUIT and reads the reply, ignoring errors, then closes the socket whether or not that
    ''' worked.
    ''' </summary>
    Private Sub Disconnect()

        Try
            byteSendInfo = StringToByteArr("QUIT" & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

        Catch ex As Exception

        End Try

        tcpClient.Close()

    End Sub

    ''' <summary>
    ''' Article range from the last GROUP reply; both are -1 after a failed GROUP.
    ''' </summary>
    Private firstID As Integer
    Private lastID As Integer
    Private currentNewsgroup As String

    ''' <summary>
    ''' Selects a group. The 211 reply reads "211 count first last group", so fields 2 and 3 give
    ''' the range. Any failure returns False with firstID and lastID left at -1.
    ''' </summary>
    Private Function SetGroup(ByVal oGroup As String) As Boolean

        Dim temp() As String

        firstID = -1
        lastID = -1
        currentNewsgroup = ""

        Try

            byteSendInfo = StringToByteArr("GROUP " & oGroup & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Response = ""

            bytesSize = strRemote.Read(downBuffer, 0, 2048)
            Response = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

            If Response.Substring(0, 3) <> "211" Then
                Return False
            End If

            temp = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize).Split(" "c)
            Response = ""

            firstID = Convert.ToInt32(temp(2))
            lastID = Convert.ToInt32(temp(3))
            currentNewsgroup = oGroup

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Fetches one article body with BODY and returns it as text, with each byte mapped through
    ''' code page 1252. The 222 status line is skipped and NNTP dot-stuffing is undone, so a line
    ''' starting ".." loses one dot. The closing CRLF "." CRLF is removed, even when it is split
    ''' across reads. DotPositions holds 0-based offsets to drop in the current read; HalfChunk
    ''' carries a partial line start from the previous read.
    ''' </summary>
    Private Function FetchArticle(ByVal oArticle As Integer, ByRef oArticleBody As String) As Boolean

        Dim j As Integer = 0
        Dim DotPositions As New ArrayList
        Dim HalfChunk As String = ""
        Dim LastChunk As String = ""

        ' Resets the shared buffer to its full size before reading.
        ReDim downBuffer(2047)

        Try

            byteSendInfo = StringToByteArr("BODY " & oArticle & vbCrLf)
            strRemote.Write(byteSendInfo, 0, byteSendInfo.Length)
            Dim ms As New System.IO.MemoryStream()

            While InlineAssignHelper(bytesSize, strRemote.Read(downBuffer, 0, downBuffer.Length)) > 0

                DotPositions.Clear()
                NewChunk = System.Text.Encoding.ASCII.GetString(downBuffer, 0, bytesSize)

                ' Only the first read carries the status line; anything other than 222, such as a
                ' missing article, fails the fetch.
                If LastChunk = "" And Left(NewChunk, 3) <> "222" Then
                    'Article not found on server, or another error.  Exit and move on.
                    Return False
                End If

                ' The closing "\r\n.\r\n" may be split over the last two reads; then the rest of it
                ' is cut from what the previous read wrote.
                If Right(Right(LastChunk, 4) & NewChunk, 5) = vbCrLf & "." & vbCrLf Then
                    ' When this read holds fewer than 5 bytes, the rest of the terminator was
                    ' written on the previous pass, so the stream is cut back by the difference.
                    ' Example: a 1-byte read "\n" removes the 4 bytes "\r\n.\r" already written.
                    If bytesSize < 5 Then ms.SetLength(ms.Length + bytesSize - 5)

                    If NewChunk.Contains(vbCrLf & "..") Then
                        Dim temp As Integer = 1
                        Do
                            ' InStr is 1-based, so a match at j puts the second dot at 0-based
                            ' offset j + 2, and that dot is dropped. Example: "\r\n..x" gives j =
                            ' 1 and drops offset 3, leaving "\r\n.x".
                            j = InStr(temp, NewChunk, vbCrLf & "..")
                            DotPositions.Add(j + 2)
                            temp = j + 3
                            j = InStr(temp, NewChunk, vbCrLf & "..")
                        Loop Until j < 1
                    End If

                    j = 0
                    ' Writes all but the last 5 bytes; that terminator's leading CRLF, which ended
                    ' the body's last line, goes with it.
                    While j < bytesSize - 5
                        If DotPositions.Contains(j) = False Then
                            ms.WriteByte(downBuffer(j))
                        End If
                        j += 1
                    End While
                    Exit While
                End If

                ' Finishes a dot-stuffed sequence begun in the previous read. After "\r\n." a
                ' leading "." is dropped at offset 0; after "\r\n" the second dot of ".." goes;
                ' after "\r" the second dot of "\n.." goes.
                If HalfChunk <> "" Then
                    Select Case HalfChunk
                        Case "."
                            If NewChunk.Length >= 1 Then
                                If NewChunk.Substring(0, 1) = "." Then
                                    DotPositions.Add(0)
                                End If
                            End If
                        Case ".."
                            If NewChunk.Length >= 2 Then
                                If NewChunk.Substring(0, 2) = ".." Then
                                    DotPositions.Add(1)
                                End If
                            End If
                        Case vbLf & ".."
                            If NewChunk.Length >= 3 Then
                                If NewChunk.Substring(0, 3) = vbLf & ".." Then
                                    DotPositions.Add(2)
                                End If
                            End If
                    End Select
                End If

                If NewChunk.Contains(vbCrLf & "..") Then
                    Dim temp As Integer = 1
                    Do
                        j = InStr(temp, NewChunk, vbCrLf & "..")
                        DotPositions.Add(j + 2)
                        temp = j + 3
                        j = InStr(temp, NewChunk, vbCrLf & "..")
                    Loop Until j < 1
                End If

                ' In the first read, bytes up to and including the first LF are the status line.
                ' InStr gives the LF's 1-based position, which equals the 0-based index of the
                ' first body byte.
                If Left(NewChunk, 3) = "222" And LastChunk = "" Then
                    j = 0
                    While j < bytesSize
                        If j >= InStr(NewChunk, vbLf) Then
                            If DotPositions.Contains(j) = False Then
                                ms.WriteByte(downBuffer(j))
                            End If
                        End If
                        j += 1
                    End While
                Else
                    j = 0
                    While j < bytesSize
                        If DotPositions.Contains(j) = False Then
                            ms.WriteByte(downBuffer(j))
                        End If
                        j += 1
                    End While
                End If

                ' Records how the read ended, as the text the next read must start with to
                ' complete "\r\n..".
                HalfChunk = Right(NewChunk, 3)

                If HalfChunk = vbCrLf & "." Then
                    HalfChunk = "."
                Else
                    HalfChunk = Right(HalfChunk, 2)
                    If HalfChunk = vbCrLf Then
                        HalfChunk = ".."
                    Else
                        HalfChunk = Right(HalfChunk, 1)
                        If HalfChunk = vbCr Then
                            HalfChunk = vbLf & ".."
                        Else
                            HalfChunk = ""
                        End If
                    End If
                End If
                ' Kept so the next pass can test the terminator across the boundary and know it
                ' isn't the first read.
                LastChunk = NewChunk

            End While

            ms.Position = 0
            ' Code page 1252 maps each byte to one character for yDecode to turn back into bytes.
            Dim sr As New System.IO.StreamReader(ms, System.Text.Encoding.GetEncoding(1252))
            oArticleBody = sr.ReadToEnd()

            sr.Close()
            sr.Dispose()
            ms.Close()
            ms.Dispose()

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Assigns value to target and returns it, so a read can be stored and tested inside a While
    ''' condition.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function

#End Region

End Class
