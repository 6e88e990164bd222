' Part of the stand-in for the usenet provider (see Server.vb): the article spool that the server
' serves, built at start from a fixtures folder. Its spool.txt names the groups, the songs (posted
' as yEnc or uuencode parts of MP3 files from the same folder) and the catalog post that the
' player's catalog update (UpdateData) looks for.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Ionic.Zip

Public Class Article
    Public Number As Integer
    Public Subject As String
    Public From As String
    Public PostDate As String
    Public MessageId As String
    ''' <summary>Body lines, one character per byte (Latin-1).</summary>
    Public Lines() As String

    Public Function Overview() As String
        Return String.Join(vbTab, Number, Subject, From, PostDate, MessageId, "", Lines.Sum(Function(l) l.Length + 2), Lines.Length)
    End Function

    Public Function BodyReply() As String
        Return Spool.MultiLine("222 " & Number & " " & MessageId, Lines)
    End Function
End Class

Public Class NewsGroup
    Public Name As String
    Public NextNumber As Integer
    Public Articles As New SortedDictionary(Of Integer, Article)

    ''' <summary>The GROUP reply: count, first and last article numbers (last is first - 1 when empty).</summary>
    Public Function GroupReply() As String
        If Articles.Count = 0 Then Return "211 0 " & NextNumber & " " & NextNumber - 1 & " " & Name
        Return "211 " & Articles.Count & " " & Articles.Keys.First & " " & Articles.Keys.Last & " " & Name
    End Function
End Class

Public Class Spool
    Public Groups As New Dictionary(Of String, NewsGroup)

    ''' <summary>
    ''' Reads spool.txt: "group", "poster", "song" and "catalog" lines, tab-separated. Each song takes
    ''' the next article numbers of its group, one per part, posted or (encoding "missing") not.
    ''' </summary>
    Public Sub New(ByVal folder As String)
        Dim poster As String = ""
        Dim catalog As New StringBuilder
        Dim catalogPost() As String = Nothing
        Dim postDate As String = Date.UtcNow.ToString("ddd, dd MMM yyyy HH:mm:ss +0000", CultureInfo.InvariantCulture)

        For Each line As String In File.ReadAllLines(Path.Combine(folder, "spool.txt"))
            If line = "" OrElse line.StartsWith("#") Then Continue For
            Dim f() As String = line.Split(CChar(vbTab))
            Select Case f(0)
                Case "group"
                    Groups.Add(f(1), New NewsGroup With {.Name = f(1), .NextNumber = CInt(f(2))})
                Case "poster"
                    poster = f(1)
                Case "song"
                    ' newsgroup, artist, album, year, genre, track, title, bitrate, VBR, various, file, encoding, parts
                    Dim g As NewsGroup = Groups(f(1))
                    Dim numbers As New List(Of Integer)
                    For i As Integer = 0 To CInt(f(13)) - 1
                        numbers.Add(g.NextNumber + i)
                    Next
                    g.NextNumber += numbers.Count
                    If f(12) <> "missing" Then
                        Dim bodies()() As String = EncodeSong(File.ReadAllBytes(Path.Combine(folder, f(11))), f(11), f(12), numbers, g.Name)
                        For i As Integer = 0 To numbers.Count - 1
                            g.Articles.Add(numbers(i), New Article With {.Number = numbers(i), .From = poster, .PostDate = postDate,
                                .Subject = f(2) & " - " & f(7) & " - """ & f(11) & """ " & If(f(12) = "yenc", "yEnc ", "") & "(" & (i + 1) & "/" & numbers.Count & ")",
                                .MessageId = MessageId(numbers(i), g.Name), .Lines = bodies(i)})
                        Next
                    End If
                    ' The catalog line: the ten song fields, then the article numbers of its parts.
                    catalog.Append(String.Join(vbTab, f, 1, 10) & vbTab & String.Join(",", numbers) & vbCrLf)
                Case "catalog"
                    catalogPost = f
            End Select
        Next

        If catalogPost IsNot Nothing Then
            ' newsgroup, UID, subject. The body is the yEnc of a zip whose password comes from the UID.
            Dim zipBytes() As Byte
            Using zip As New ZipFile, ms As New MemoryStream
                zip.Password = ZipPassword(catalogPost(2))
                zip.AddEntry("catalog.txt", Encoding.UTF8.GetBytes(catalog.ToString))
                zip.Save(ms)
                zipBytes = ms.ToArray
            End Using
            Dim g As NewsGroup = Groups(catalogPost(1))
            g.Articles.Add(g.NextNumber, New Article With {.Number = g.NextNumber, .Subject = catalogPost(3), .From = CatalogFrom(catalogPost(2)),
                .PostDate = postDate, .MessageId = MessageId(g.NextNumber, g.Name), .Lines = YencPart(zipBytes, 0, zipBytes.Length, 1, 1, catalogPost(3).Split(" "c)(0).Trim(""""c))})
            g.NextNumber += 1
        End If
    End Sub

    Public Shared Function MessageId(ByVal number As Integer, ByVal group As String) As String
        Return "<" & number & "." & group & "@nntp.stand-in.invalid>"
    End Function

    ''' <summary>A multi-line reply: status line, dot-stuffed lines, then the closing ".".</summary>
    Public Shared Function MultiLine(ByVal status As String, ByVal lines As IEnumerable(Of String)) As String
        Dim sb As New StringBuilder(status & vbCrLf)
        For Each l As String In lines
            sb.Append(If(l.StartsWith("."), "." & l, l) & vbCrLf)
        Next
        Return sb.Append("." & vbCrLf).ToString
    End Function

    ''' <summary>
    ''' Splits a song into parts and encodes them. The player (Downloads.FetchArticle) reads a BODY
    ''' reply in 2048-byte reads and only handles a reply whose later reads do not open with "222" or
    ''' "423", and with no dot-stuffed pair split into the last read. So the part size is nudged until
    ''' every part's reply reads that way.
    ''' </summary>
    Private Function EncodeSong(ByVal data() As Byte, ByVal name As String, ByVal encoding As String, ByVal numbers As List(Of Integer), ByVal group As String) As String()()
        Dim n As Integer = numbers.Count
        ' uuencode parts hold whole 45-byte lines.
        Dim unit As Integer = If(encoding = "uu", 45, 1)
        Dim units As Integer = CInt(Math.Ceiling(data.Length / unit))
        Dim bodies(n - 1)() As String
        For tweak As Integer = 0 To 99
            Dim per As Integer = (CInt(Math.Ceiling(units / n)) + tweak) * unit
            For i As Integer = 0 To n - 1
                Dim start As Integer = Math.Min(i * per, data.Length)
                Dim count As Integer = If(i = n - 1, data.Length - start, Math.Min(per, data.Length - start))
                bodies(i) = If(encoding = "uu", UuPart(data, start, count, i + 1, n, name), YencPart(data, start, count, i + 1, n, name))
            Next
            If Enumerable.Range(0, n).All(Function(i) ReadsWhole(MultiLine("222 " & numbers(i) & " " & MessageId(numbers(i), group), bodies(i)))) Then Return bodies
        Next
        Console.Error.WriteLine("warning: no part size of " & name & " gives replies that the player reads whole")
        Return bodies
    End Function

    Private Shared Function ReadsWhole(ByVal reply As String) As Boolean
        Dim r As Integer = reply.Length Mod 2048
        For k As Integer = 2048 To reply.Length - 1 Step 2048
            If reply.Substring(k, 3) = "222" OrElse reply.Substring(k, 3) = "423" Then Return False
        Next
        Dim lastRead As Integer = reply.Length - If(r = 0, 2048, r)
        Dim pair As Integer = reply.IndexOf(vbCrLf & "..", Math.Max(0, lastRead - 3), StringComparison.Ordinal)
        Return pair < 0 OrElse pair >= lastRead
    End Function

    ''' <summary>
    ''' One yEnc part (a single-part post when total is 1). Bytes are shifted by 42; NUL, LF, CR and
    ''' "=" are escaped, and so are TAB, space and "." at the start of a line.
    ''' </summary>
    Private Shared Function YencPart(ByVal data() As Byte, ByVal start As Integer, ByVal count As Integer, ByVal part As Integer, ByVal total As Integer, ByVal name As String) As String()
        Dim lines As New List(Of String)
        If total > 1 Then
            lines.Add("=ybegin part=" & part & " total=" & total & " line=128 size=" & data.Length & " name=" & name)
            lines.Add("=ypart begin=" & (start + 1) & " end=" & (start + count))
        Else
            lines.Add("=ybegin line=128 size=" & data.Length & " name=" & name)
        End If
        Dim sb As New StringBuilder
        For i As Integer = start To start + count - 1
            Dim c As Integer = (data(i) + 42) Mod 256
            If c = 0 OrElse c = 10 OrElse c = 13 OrElse c = 61 OrElse (sb.Length = 0 AndAlso (c = 9 OrElse c = 32 OrElse c = 46)) Then
                sb.Append("="c)
                c = (c + 64) Mod 256
            End If
            sb.Append(ChrW(c))
            If sb.Length >= 128 Then
                lines.Add(sb.ToString)
                sb.Clear()
            End If
        Next
        If sb.Length > 0 Then lines.Add(sb.ToString)
        Dim crc As New Ionic.Crc.CRC32
        crc.SlurpBlock(data, start, count)
        lines.Add("=yend size=" & count & If(total > 1, " part=" & part & " pcrc32=", " crc32=") & crc.Crc32Result.ToString("x8"))
        Return lines.ToArray
    End Function

    ''' <summary>
    ''' One uuencode part: the first opens with "begin 644 name", the last closes with "`" and "end".
    ''' Later parts open with a text line, as posters' parts often do.
    ''' </summary>
    Private Shared Function UuPart(ByVal data() As Byte, ByVal start As Integer, ByVal count As Integer, ByVal part As Integer, ByVal total As Integer, ByVal name As String) As String()
        Dim lines As New List(Of String)
        If part = 1 Then
            lines.Add("begin 644 " & name)
        Else
            lines.Add("section " & part & " of " & total & " of file " & name)
        End If
        For i As Integer = start To start + count - 1 Step 45
            Dim n As Integer = Math.Min(45, start + count - i)
            Dim sb As New StringBuilder(UuChar(n))
            For j As Integer = i To i + n - 1 Step 3
                Dim b0 As Integer = data(j)
                Dim b1 As Integer = If(j + 1 < i + n, CInt(data(j + 1)), 0)
                Dim b2 As Integer = If(j + 2 < i + n, CInt(data(j + 2)), 0)
                sb.Append(UuChar(b0 >> 2)).Append(UuChar(((b0 And 3) << 4) Or (b1 >> 4))).Append(UuChar(((b1 And 15) << 2) Or (b2 >> 6))).Append(UuChar(b2 And 63))
            Next
            lines.Add(sb.ToString)
        Next
        If part = total Then
            lines.Add("`")
            lines.Add("end")
        End If
        Return lines.ToArray
    End Function

    Private Shared Function UuChar(ByVal v As Integer) As Char
        Return If(v = 0, "`"c, ChrW(32 + v))
    End Function

    ''' <summary>
    ''' The zip password that the player (UpdateData.GetPassword) makes from the catalog's UID: each
    ''' hex digit at position I becomes the character (offset + I) / 2.
    ''' </summary>
    Public Shared Function ZipPassword(ByVal uid As String) As String
        Dim offsets() As Integer = {134, 139, 132, 145, 142, 136, 135, 141, 130, 138, 144, 133, 140, 137, 131, 143}
        Dim s As String = uid.ToUpperInvariant
        Dim sb As New StringBuilder
        For i As Integer = 1 To s.Length
            Dim k As Integer = "ABCDEF0123456789".IndexOf(s(i - 1))
            If k >= 0 Then sb.Append(Chr(CInt(Left(CInt((offsets(k) + i) / 2).ToString, 2))))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The 49-character From field from which the player (UpdateData.ValidateUser) reads the UID back:
    ''' characters 29-48 hold its first four groups, 15-26 its last, and 1-5 a check made from the
    ''' fourth character of each group.
    ''' </summary>
    Public Shared Function CatalogFrom(ByVal uid As String) As String
        Dim p() As String = uid.Split("-"c)
        Dim check As String = ""
        For Each s As String In p
            Dim k As Integer = "A5BF962C4E0381D7".IndexOf(s(3))
            check &= If(k < 0, "8", "xx33aoodqqrri6ll"(k))
        Next
        Return check & "-catalog-" & p(4) & "-<" & p(0) & p(1) & p(2) & p(3) & ">"
    End Function
End Class
