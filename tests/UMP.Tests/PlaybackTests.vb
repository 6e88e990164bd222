Imports System.IO
Imports NAudio.Wave
Imports UMP.Tests.PlayHelp

''' <summary>What the play and Now Playing tests share: songs for the queue, the player's state.</summary>
Friend NotInheritable Class PlayHelp

    ''' <summary>na.dat from the program's folder, or a song of the usenet fixtures (tests/fixtures/nntp).</summary>
    Friend Shared Function Song(ByVal name As String) As Byte()
        Dim own As String = Path.Combine(Application.StartupPath, name)
        If File.Exists(own) Then Return File.ReadAllBytes(own)
        Return File.ReadAllBytes(Path.Combine(Application.StartupPath, "..", "..", "..", "..", "fixtures", "nntp", name))
    End Function

    ''' <summary>Queues songs titled by file name, loaded as a download leaves them; the first is current.</summary>
    Friend Shared Sub Queue(ParamArray names() As String)
        gNowPlaying.Clear()
        For Each name In names
            Dim data() As Byte = Song(name)
            Dim entry As New UMPPlayList With {.Artist = "Tones", .Album = "Test", .SongTitle = name, .IsLoaded = True}
            entry.StreamData = New MemoryStream(data.Length)
            entry.StreamData.Write(data, 0, data.Length)
            gNowPlaying.Add(entry)
        Next
        CObj(DefaultForm("frmMain")).btnPlay.Tag = 0
    End Sub

    ''' <summary>Drops the player and the queue and, as closing the main window does, closes the connections.</summary>
    Friend Shared Sub ResetPlayer()
        Dim main As Object = DefaultForm("frmMain")
        gOKToPlay = False : gPlayFromStart = False : gPlayerChanged = False
        main.CloseWavePlayer()
        gNowPlaying.Clear()
        main.btnPlay.Tag = -1
        For Each cn In {cnConn, cnConfig, cnParts}
            If cn.State = ConnectionState.Open Then cn.Close()
        Next
    End Sub

    Friend Shared Function Playing() As Boolean
        Return wavePlayer IsNot Nothing AndAlso wavePlayer.PlaybackState = PlaybackState.Playing
    End Function

    ''' <summary>frmMain.btnPlay.Tag: the index of the current song in gNowPlaying.</summary>
    Friend Shared Function PlayIndex() As Integer
        Return CInt(CObj(DefaultForm("frmMain")).btnPlay.Tag)
    End Function

    ''' <summary>The title of what plays (frmMain's lEntry, set once playback begins).</summary>
    Friend Shared Function PlayingTitle() As String
        Return GetField(DefaultForm("frmMain"), "lEntry").SongTitle
    End Function

    ''' <summary>A control of a form's designer (a WithEvents field).</summary>
    Friend Shared Function PlayCtl(ByVal form As Object, ByVal name As String) As Object
        Return GetField(form, "_" & name)
    End Function

    ''' <summary>Lets the UI thread's timers run until the condition holds or the time is up.</summary>
    Friend Shared Function PumpUntil(ByVal condition As Func(Of Boolean), ByVal seconds As Double) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < until
            Pump(20)
        End While
        Return condition()
    End Function

End Class

Public Class PlaybackTests
    Implements IDisposable

    ''' <summary>The length of an MPEG-1 Layer III file from its frame headers (1152 samples a frame).</summary>
    Private Shared Function Mp3Seconds(ByVal data() As Byte) As Double
        Dim rates() As Integer = {44100, 48000, 32000}
        Dim kbps() As Integer = {0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320}
        Dim i, frames, rate As Integer
        While i + 4 <= data.Length AndAlso data(i) = &HFF AndAlso (data(i + 1) And &HFE) = &HFA
            rate = rates((data(i + 2) >> 2) And 3)
            i += 144000 * kbps(data(i + 2) >> 4) \ rate + ((data(i + 2) >> 1) And 1)
            frames += 1
        End While
        Return frames * 1152.0 / rate
    End Function

    ''' <summary>A left press and release of a slider at a point: the program reads its Value on MouseUp.</summary>
    Private Shared Sub Press(ByVal slider As Object, ByVal x As Integer, ByVal y As Integer)
        CallPrivate(slider, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        CallPrivate(slider, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Private Shared Sub PlayFromStart()
        gPlayFromStart = True : gPlayerChanged = True : gOKToPlay = True
        Assert.True(PumpUntil(AddressOf Playing, 15), "the first song did not start")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(AddressOf ResetPlayer)
    End Sub

    <Fact>
    Public Sub ASongPlaysToItsEndAndThenTheNextOne()
        Ui(Sub()
               Dim main As Object = DefaultForm("frmMain")
               ' na.dat is what a song that is not on the server plays.
               Queue("a440.mp3", "na.dat")
               PlayFromStart()
               Dim first As IWavePlayer = wavePlayer
               Assert.Equal(Mp3Seconds(Song("a440.mp3")), mainOutputStream.TotalTime.TotalSeconds, 2)
               Assert.Equal("0:02", PlayCtl(main, "lblDuration").Text)
               Assert.True(PumpUntil(Function() PlayCtl(main, "lblDisplayTime").Text = "00:01", 3), "elapsed time")
               ' Only once tInterval_Tick has stopped the device at the end of the stream does
               ' tPlayControl_Tick start the next song.
               Assert.True(PumpUntil(Function() wavePlayer IsNot first AndAlso Playing(), 5), "the next song did not start")
               Assert.Equal(PlaybackState.Stopped, first.PlaybackState)
               Assert.Equal(1, PlayIndex())
               Assert.Equal("na.dat", PlayingTitle())
               Assert.Equal(Mp3Seconds(Song("na.dat")), mainOutputStream.TotalTime.TotalSeconds, 2)
               Assert.True(PumpUntil(Function() wavePlayer.PlaybackState = PlaybackState.Stopped, 5), "the last song did not end")
               Pump(500)
               Assert.Equal(1, PlayIndex())
           End Sub)
    End Sub

    ''' <summary>SQL on the parts database of alt.binaries.sounds.mp3.jazz, where GetFileInfo finds a song's parts.</summary>
    Private Shared Function JazzParts(ByVal sql As String) As DataTable
        Dim asm = GetType(UMP.DataAccess).Assembly
        Dim cmd As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"))
        cmd.Connection = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), UMP.DataAccess.GetConnectionString("UMPNewsgroup").Replace("[NEWSGROUP]", "absmj"))
        cmd.CommandText = sql.Replace("[Parts]", "[alt_binaries_sounds_mp3_jazz]")
        Dim table As New DataTable
        cmd.Connection.Open()
        Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"), cmd).Fill(table)
        cmd.Connection.Close()
        Return table
    End Function

    <Fact>
    Public Sub QueuedSongsAreFetchedFromUsenetAndPlayed()
        Dim main As Object = Nothing
        Ui(Sub()
               main = DefaultForm("frmMain")
               EnsureStarted()
               UMP.DataAccess.ValidatePartNewsgroup("alt.binaries.sounds.mp3.jazz")
           End Sub)
        ' In the catalog as the update leaves it: a song in two parts on the server (those of c523.mp3)
        ' and one whose article is not there.
        Dim ownParts As Boolean = JazzParts("SELECT * FROM [Parts] WHERE [ArticleID] = 5200005").Rows.Count = 0
        If ownParts Then JazzParts("INSERT INTO [Parts] ([ArticleID], [ArticleNumber], [Part]) VALUES (5200005, 5200006, 2)")
        For Each row In {"5200005:Fetched", "5200003:Gone"}
            Query("UMPData", "INSERT INTO [Headers] ([ArticleNumber], [NewsGroup], [SongTitle], [Artist], [Album], [Year], [Genre], [Track], [Bitrate], [VBR], [Various], [DoNotUse], [Saved], [DateAdded]) " &
                  "VALUES (@v, 'alt.binaries.sounds.mp3.jazz', @v, 'Play Fetch', 'Fetch', '2001', 'Jazz', 1, 32, False, False, False, False, 20090101)", CInt(row.Split(":"c)(0)), row.Split(":"c)(1))
        Next
        Dim account = Query("UMPConfig", "SELECT * FROM [Configuration]")
        Try
            Ui(Sub()
                   gConfig = New UMP.ConfigData With {.Provider = "127.0.0.1", .Port = NntpPort, .LoginRequired = True,
                       .UserName = Environment.GetEnvironmentVariable("UMP_NNTP_USER"), .Password = Environment.GetEnvironmentVariable("UMP_NNTP_PASSWORD")}
                   UMP.DataAccess.UpdateConfigData()
                   ' As Play Now queues them: not loaded yet.
                   gNowPlaying.Clear()
                   For Each title In {"Fetched", "Gone"}
                       gNowPlaying.Add(New UMPPlayList With {.Artist = "Play Fetch", .Album = "Fetch", .SongTitle = title})
                   Next
                   ' The progress bar counts the two parts of the first download.
                   Dim bar As Object = PlayCtl(main, "pgsProgress"), counted As Boolean
                   gPlayFromStart = True : gPlayerChanged = True : gOKToPlay = True
                   Assert.True(PumpUntil(Function()
                                             counted = counted OrElse (bar.Max = 3 AndAlso bar.Value = 3)
                                             Return Playing()
                                         End Function, 15), "the first song did not start")
                   Assert.True(counted)
                   Assert.Equal("Fetched", PlayingTitle())
                   Assert.Equal(Song("c523.mp3"), gNowPlaying(0).StreamData.ToArray())
                   Assert.True(PumpUntil(Function() Playing() AndAlso PlayingTitle() = "Gone", 20), "the unavailable song did not play")
                   Assert.True(gNowPlaying(1).NotAvailable)
                   Assert.Equal(Song("na.dat"), gNowPlaying(1).StreamData.ToArray())
               End Sub)
        Finally
            Query("UMPConfig", "DELETE FROM [Configuration]")
            For Each r As DataRow In account.Rows
                Query("UMPConfig", "INSERT INTO [Configuration] VALUES (@v, @v, @v, @v, @v, @v)", r.ItemArray)
            Next
            Ui(Sub() UMP.DataAccess.GetConfigData())
            Query("UMPData", "DELETE FROM [Headers] WHERE [Artist] = 'Play Fetch'")
            If ownParts Then JazzParts("DELETE FROM [Parts] WHERE [ArticleID] = 5200005")
        End Try
    End Sub

    <Fact>
    Public Sub PauseHoldsThePlaceAndTheSlidersSeekAndSetTheVolume()
        Ui(Sub()
               Dim main As Object = DefaultForm("frmMain")
               Dim position As Object = PlayCtl(main, "tbPosition2"), volume As Object = PlayCtl(main, "tbVol")
               Dim level As Integer = volume.Value
               Queue("c523.mp3", "e330.mp3")
               PlayFromStart()
               CallPrivate(main, "btnPlay_Click", main, EventArgs.Empty)
               Assert.Equal(PlaybackState.Paused, wavePlayer.PlaybackState)
               Pump(100)
               Dim held As Long = mainOutputStream.Position
               Pump(400)
               Assert.Equal(held, mainOutputStream.Position)
               ' Half way along the position slider is 1 s of the 2 s song.
               Assert.Equal(2, position.MaxValue)
               Press(position, position.Width \ 2, position.Height \ 2)
               Assert.Equal(1.0, mainOutputStream.CurrentTime.TotalSeconds, 2)
               ' The volume slider runs from 0 at the bottom to 100 at the top.
               Press(volume, volume.Width \ 2, volume.Height * 3 \ 4)
               Assert.InRange(CInt(volume.Value), 15, 35)
               Assert.Equal(CSng(volume.Value / 100), volumeStream.Volume)
               CallPrivate(main, "btnPlay_Click", main, EventArgs.Empty)
               Assert.Equal(PlaybackState.Playing, wavePlayer.PlaybackState)
               ' The next song keeps the volume.
               Assert.True(PumpUntil(Function() PlayIndex() = 1 AndAlso Playing(), 4), "the next song did not start")
               Assert.Equal(CSng(volume.Value / 100), volumeStream.Volume)
               volume.Value = level
           End Sub)
    End Sub

    <Fact>
    Public Sub ElapsedTimeShowsWholeMinutesWhereTheDecimalSeparatorIsAComma()
        Ui(Sub()
               Dim own = Threading.Thread.CurrentThread.CurrentCulture
               Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
               Try
                   ' Sixteen copies of a 2 s song make one of 32 s.
                   Dim data() As Byte = Enumerable.Repeat(Song("a440.mp3"), 16).SelectMany(Function(b) b).ToArray()
                   Queue("a440.mp3")
                   gNowPlaying(0).StreamData = New MemoryStream(data.Length)
                   gNowPlaying(0).StreamData.Write(data, 0, data.Length)
                   PlayFromStart()
                   mainOutputStream.CurrentTime = TimeSpan.FromSeconds(31)
                   Dim shown = Function() PlayCtl(DefaultForm("frmMain"), "lblDisplayTime").Text
                   Assert.True(PumpUntil(Function() shown() = "00:31", 3), shown())
               Finally
                   Threading.Thread.CurrentThread.CurrentCulture = own
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub StopKeepsTheQueueWhereItIsAndPlayStartsTheSongAgain()
        Ui(Sub()
               Dim main As Object = DefaultForm("frmMain")
               Queue("a440.mp3", "c262.mp3")
               PlayFromStart()
               Dim stopped As IWavePlayer = wavePlayer
               CallPrivate(main, "btnStop_Click", main, EventArgs.Empty)
               Assert.Equal(PlaybackState.Stopped, stopped.PlaybackState)
               Pump(1000)
               Assert.Same(stopped, wavePlayer)
               Assert.Equal(0, PlayIndex())
               CallPrivate(main, "btnPlay_Click", main, EventArgs.Empty)
               Assert.True(PumpUntil(Function() wavePlayer IsNot stopped AndAlso Playing(), 5), "play did not start again")
               Assert.Equal(0, PlayIndex())
               Assert.Equal("a440.mp3", PlayingTitle())
           End Sub)
    End Sub

End Class
