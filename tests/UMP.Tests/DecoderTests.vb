Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text

''' <summary>
''' The song decoders (yEnc and uuencode) and the reading of the server's BODY and XOVER replies,
''' on small inputs built here.
''' </summary>
Public Class DecoderTests

    Private Shared ReadOnly Sample() As Byte = Enumerable.Range(0, 300).Select(Function(i) CByte(i * 7 Mod 256)).ToArray

    ''' <summary>One yEnc part of Sample, as FetchArticle hands it on: Windows-1252 text, no last line break.</summary>
    Private Shared Function YencPart(ByVal first As Integer, ByVal count As Integer, ByVal part As Integer) As String
        Dim text As New List(Of Byte)(Encoding.ASCII.GetBytes("=ybegin part=" & part & " total=2 line=64 size=" & Sample.Length & " name=t.mp3" & vbCrLf &
                                                              "=ypart begin=" & (first + 1) & " end=" & (first + count) & vbCrLf))
        For i = first To first + count - 1
            Dim c = (Sample(i) + 42) Mod 256
            If c = 0 OrElse c = 10 OrElse c = 13 OrElse c = 61 Then
                text.Add(61)
                c = (c + 64) Mod 256
            End If
            text.Add(CByte(c))
            If (i - first) Mod 64 = 63 Then text.AddRange(New Byte() {13, 10})
        Next
        text.AddRange(Encoding.ASCII.GetBytes(vbCrLf & "=yend size=" & count & " part=" & part))
        Return Encoding.GetEncoding(1252).GetString(text.ToArray)
    End Function

    <Fact>
    Public Sub YencUndoesEscapesAndPutsEachPartAtItsOffset()
        Dim parts = {YencPart(0, 130, 1), YencPart(130, 170, 2)}
        For Each order In {parts, parts.Reverse.ToArray}
            Dim c As New Collection
            For Each p In order
                c.Add(p)
            Next
            Dim entry As New UMP.UMPPlayList
            CallPrivate(GetType(UMP.Downloads), "yDecode", c, entry)
            Assert.Equal(Sample, entry.StreamData.ToArray)
        Next
    End Sub

    ''' <summary>A uuencoded line of count bytes of Sample: its length character, then 4 characters per 3 bytes.</summary>
    Private Shared Function UuLine(ByVal first As Integer, ByVal count As Integer) As String
        Dim ch = Function(v As Integer) If(v = 0, "`"c, ChrW(32 + v))
        Dim sb As New StringBuilder(ch(count))
        For j = first To first + count - 1 Step 3
            Dim b0 As Integer = Sample(j), b1 As Integer = If(j + 1 < first + count, Sample(j + 1), 0), b2 As Integer = If(j + 2 < first + count, Sample(j + 2), 0)
            sb.Append(ch(b0 >> 2)).Append(ch(((b0 And 3) << 4) Or (b1 >> 4))).Append(ch(((b1 And 15) << 2) Or (b2 >> 6))).Append(ch(b2 And 63))
        Next
        Return sb.ToString
    End Function

    <Fact>
    Public Sub UudecodeReadsEveryPartsLinesAndTheShortLastLine()
        ' 100 bytes: lines of 45, 45 and 10; the second part opens straight with a data line.
        Dim c As New Collection
        c.Add("begin 644 t.mp3" & vbCrLf & UuLine(0, 45))
        c.Add(UuLine(45, 45) & vbCrLf & UuLine(90, 10) & vbCrLf & "`" & vbCrLf & "end")
        Dim entry As New UMP.UMPPlayList
        UMP.Downloads.uuDecode(c, entry)
        Assert.Equal(Sample.Take(100).ToArray, entry.StreamData.ToArray)
    End Sub

    ''' <summary>
    ''' Gives the reader a connection on which the whole reply already waits, so that its 2048-byte
    ''' reads take it in 2048-byte pieces and the last one gets the rest.
    ''' </summary>
    Private Shared Sub Waiting(ByVal reader As Object, ByVal reply As String)
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim client As New TcpClient("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port)
        Dim bytes = Encoding.GetEncoding(28591).GetBytes(reply)
        listener.AcceptTcpClient().GetStream().Write(bytes, 0, bytes.Length)
        listener.Stop()
        Dim until = Now.AddSeconds(10)
        While client.Available < bytes.Length AndAlso Now < until
            Threading.Thread.Sleep(10)
        End While
        reader.GetType().GetField("strRemote", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(reader, client.GetStream())
    End Sub

    Private Shared Function Body(ByVal reader As Object, ByVal lines() As String) As String
        Waiting(reader, "222 7 <7@x>" & vbCrLf & String.Concat(lines.Select(Function(l) If(l.StartsWith("."), "." & l, l) & vbCrLf)) & "." & vbCrLf)
        Dim args() As Object = {7, Nothing}
        Assert.True(CBool(CallPrivate(reader, "FetchArticle", args)))
        Return CStr(args(1))
    End Function

    <Fact>
    Public Sub ABodyComesWithoutStatusLineStuffedDotsAndClosingLine()
        ' A short article that fits in one read.
        Dim small = {"=ybegin line=128 size=3 name=t.mp3", "abc", "=yend size=3"}
        Assert.Equal(String.Join(vbCrLf, small), Body(New UMP.Downloads, small))
        ' Three reads: a dot-stuffed line whose two dots open the second read, and ".\r\n" alone in the third.
        Dim big = {New String("x"c, 2033), "." & New String("y"c, 2044)}
        Assert.Equal(String.Join(vbCrLf, big), Body(New UMP.Downloads, big))
        Ui(Sub() Assert.Equal(String.Join(vbCrLf, big), Body(New UMP.UpdateData, big)))
    End Sub

    <Fact>
    Public Sub AnOverviewWhoseLastReadIsShortIsReadWhole()
        Dim line = "181480001" & vbTab & New String("s"c, 2029)
        Ui(Sub()
               For Each reader In {CObj(New UMP.UpdateData), New UMP.Downloads}
                   Waiting(reader, "224 o" & vbCrLf & line & vbCrLf & "." & vbCrLf)
                   Assert.Equal({"224 o" & vbCr, line & vbCr, ""}, CType(CallPrivate(reader, "GetHeaders", 181480001, 181480001), String()))
               Next
           End Sub)
    End Sub

End Class
