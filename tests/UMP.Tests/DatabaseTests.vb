''' <summary>
''' The Jet database stand-in as the program uses it: the account's round trip, the primary keys of the
''' favourites and filters, values bound in the order of their @names, and the browser's search query.
''' The rows these tests add have artists starting "Db " and go again afterwards.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    Private Const Jazz As String = "alt.binaries.sounds.mp3.jazz"

    ''' <summary>Makes the data folder and the databases as the main window's Load does.</summary>
    Private Shared Sub MakeDatabases()
        CloseConnections()
        Ui(Sub()
               DataAccess.LoadPrefsFromRegistry()
               DataAccess.fValidateDB()
           End Sub)
    End Sub

    Private Shared Sub Header(article As Integer, artist As String, album As String, title As String, bitrate As Integer, doNotUse As Boolean)
        Query("UMPData", "INSERT INTO [Headers] ([ArticleNumber], [NewsGroup], [SongTitle], [Artist], [Album], [Year], [Genre], [Track], [Bitrate], [VBR], [Various], [DoNotUse], [Saved], [DateAdded]) " &
              "VALUES (@a, @g, @t, @r, @l, '2001', 'Db', 1, @b, False, False, @d, False, 20240101)", article, Jazz, title, artist, album, bitrate, doNotUse)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each table In {"Headers", "Favorites", "Filtered"}
            Query("UMPData", "DELETE FROM [" & table & "] WHERE [" & If(table = "Headers", "Artist", "Description") & "] LIKE 'Db %'")
        Next
        CloseConnections()
    End Sub

    <Fact>
    Public Sub TheAccountComesBackAsItWasSaved()
        MakeDatabases()
        Dim columns = "[Provider], [UserName], [Password], [Port], [SSL], [LoginRequired]"
        Dim before = Query("UMPConfig", "SELECT " & columns & " FROM [Configuration]")
        Dim saved As UMP.ConfigData = Nothing, read As UMP.ConfigData = Nothing
        Try
            Ui(Sub()
                   gConfig = New UMP.ConfigData With {.Provider = "news.example.net", .UserName = "o'brien", .Password = "p@ss word", .Port = 563, .SSL = False, .LoginRequired = True}
                   DataAccess.UpdateConfigData()
                   ' A second save replaces the first: DELETE * FROM empties the table.
                   gConfig.Provider = "127.0.0.1" : gConfig.SSL = True
                   saved = gConfig
                   DataAccess.UpdateConfigData()
                   gConfig = Nothing
                   DataAccess.GetConfigData()
                   read = gConfig
               End Sub)
            Assert.Equal(1, Query("UMPConfig", "SELECT * FROM [Configuration]").Rows.Count)
            Assert.Equal(saved, read)
        Finally
            Query("UMPConfig", "DELETE FROM [Configuration]")
            For Each r As DataRow In before.Rows
                Query("UMPConfig", "INSERT INTO [Configuration] (" & columns & ") VALUES (@v, @v, @v, @v, @v, @v)", r.ItemArray)
            Next
            Ui(Sub() DataAccess.GetConfigData())
        End Try
    End Sub

    <Fact>
    Public Sub AFavouriteOrAFilterIsStoredOnce()
        MakeDatabases()
        Ui(Sub()
               DataAccess.AddToFavorites("ARTIST", "Db Twice")
               ' Jet compares text without regard to case, so this is the same entry.
               DataAccess.AddToFavorites("ARTIST", "DB TWICE")
               DataAccess.AddToFavorites("ALBUM", "Db Twice")
               DataAccess.AddToFilters("GENRE", "Db Twice")
               DataAccess.AddToFilters("GENRE", "Db Twice")
           End Sub)
        Dim types = Function(table As String) Query("UMPData", "SELECT [FilterType] FROM [" & table & "] WHERE [Description] = 'Db Twice' ORDER BY [FilterType]").
                        Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        Assert.Equal({"ALBUM", "ARTIST"}, types("Favorites"))
        Assert.Equal({"GENRE"}, types("Filtered"))
    End Sub

    <Fact>
    Public Sub ThePlayPathsQueriesBindTheirValuesInOrder()
        MakeDatabases()
        Header(5200701, "Db Left", "Db Right", "Db Song", 128, False)
        Header(5200702, "Db Right", "Db Left", "Db Song", 320, False)
        Header(5200703, "Db Left", "Db Right", "Db Song", 320, True)
        Header(5200704, "Db Left", "Db Right", "Db Gone", 320, True)
        Dim parts As String = "", ng As String = "", goneParts As String = "", goneNg As String = ""
        Ui(Sub()
               DataAccess.ValidatePartNewsgroup(Jazz)
               ' Artist, album and title go to @Artist, @Album and @SongTitle only by their order.
               DataAccess.GetFileInfo(New UMP.UMPPlayList With {.Artist = "Db Left", .Album = "Db Right", .SongTitle = "Db Song"}, parts, ng)
               DataAccess.MarkAsSaved(parts, ng)
               ' A song with no usable header row has no parts and no newsgroup database to open.
               DataAccess.GetFileInfo(New UMP.UMPPlayList With {.Artist = "Db Left", .Album = "Db Right", .SongTitle = "Db Gone"}, goneParts, goneNg)
           End Sub)
        Assert.Equal("", goneParts & goneNg)
        ' 5200703 has the better bit rate, but is marked DoNotUse.
        Assert.Equal("5200701", parts)
        Assert.Equal(Jazz, ng)
        Dim saved = Query("UMPData", "SELECT [ArticleNumber] FROM [Headers] WHERE [Saved] = True AND [Artist] LIKE 'Db %'")
        Assert.Equal({5200701}, saved.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
    End Sub

    <Fact>
    Public Sub ASearchMatchesWithinTheTextWithoutCaseAndListsEachSongOnce()
        Dim pl = Fresh()
        Header(5200711, "Db Quartet", "Hollow ECHOES", "Db One", 128, False)
        ' The same song posted again: GROUP BY makes one row of the two.
        Header(5200712, "Db Quartet", "Hollow ECHOES", "Db One", 128, False)
        Header(5200713, "Db Quartet", "Hollow ECHOES", "Db Two", 128, False)
        Header(5200714, "Db Trio", "Plain", "Db Three", 128, False)
        Ui(Sub()
               Part(Of ComboBox)(pl, "cboSearch").SelectedItem = "Any"
               Part(Of TextBox)(pl, "txtSearch").Text = "echo"
               CallPrivate(pl, "btnSearch_Click", pl, EventArgs.Empty)
               Assert.Equal({"Db One", "Db Two"}, Column(pl, "SongTitle").OrderBy(Function(s) s))
           End Sub)
    End Sub

End Class
