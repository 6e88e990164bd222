Imports System.Data.OleDb
Imports NAudio.Wave

''' <summary>
''' The program's shared state: preferences, the usenet account, the three database connections,
''' the Now Playing queue, the flags that the timers and windows hand to each other, the library
''' tree's root indexes and the playback chain.
''' </summary>
Public Module Globals

    Public gPrefs As New UMPPrefs
    Public gConfig As ConfigData

    Public cnConn As New OleDbConnection
    Public cnConfig As New OleDbConnection
    Public cnParts As New OleDbConnection

    Public gNowPlaying As New List(Of UMPPlayList)
    Public gLoadedNewsgroups As New List(Of String)
    Public gWhere As String

    Public gPlayFromStart As Boolean
    Public gPlayerChanged As Boolean
    Public gOKToPlay As Boolean
    Public gUpdateApplied As Boolean
    Public gCartIsEmpty As Boolean
    Public gDownloadCancel As Boolean
    Public gSearching As Boolean
    Public gTimeDisplayStyle As Boolean
    Public gDisplayControl As Integer

    Public gTempEntry As UMPPlayList
    Public gTempOffset As Integer
    Public gTempPlayIndex As Integer

    Public gEditFilterMode As String

    ' Root indexes of the library tree, in the order Playlist.LoadTree adds the roots. Albums hang
    ' under the Artist root.
    Public gArtistNode As Integer = 0
    Public gGenreNode As Integer = 1
    Public gPlaylistNode As Integer = 2
    Public gNowPlayingNode As Integer = 3
    Public gSearchNode As Integer = 4
    Public gAlbumNode As Integer = 0

    Public wavePlayer As IWavePlayer
    Public mainOutputStream As WaveStream
    Public volumeStream As WaveChannel32

    ' Product web service account: placeholders, like the other scrubbed values in the files.
    Public accessKeyId As String = "ACCESS-KEY-ID"
    Public secretKey As String = "SECRET-KEY"

    ''' <summary>
    ''' Releases the memory of finished streams and decoded songs.
    ''' </summary>
    Public Sub FlushMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Module
