''' <summary>
''' The library rows that LibraryTests and PlaylistTests browse, and a fresh library window (Playlist)
''' over them, with the newsgroup clause (gWhere) built by the program from the usenet stand-in.
''' </summary>
Friend Module Library

    ''' <summary>
    ''' Set only once Prepare has finished, so the song rows and gWhere are made once per test run
    ''' and later calls to Fresh reuse them.
    ''' </summary>
    Private prepared As Boolean

    ' Artist, album, genre, year, various, track, title, added (0: today).
    Private ReadOnly Songs As Object(,) = {
        {"Ada Lake", "Quiet Hours", "Ambient", "2007", False, 1, "Morning Fog", 0},
        {"Ada Lake", "Quiet Hours", "Ambient", "2007", False, 2, "Blue Moon", 0},
        {"Ada Lake", "Quiet Hours", "Ambient", "2007", False, 3, "Dust", 20100101},
        {"Ada Lake", "Mixed Bag", "Pop", "2008", True, 1, "Side Step", 0},
        {"Ben Rowe", "Mixed Bag", "Pop", "2008", True, 2, "Paper Kite", 0},
        {"Ben Rowe", "Blue Notes", "Ambient", "2009", False, 1, "Late Train", 0},
        {"Blue Fern", "Green Days", "Folk", "2010", False, 1, "Leaf", 0},
        {"Old Timer", "Gramophone", "Folk", "1999", False, 1, "Crackle", 20100101}}

    ''' <summary>
    ''' The last article number used. AddSong adds one before each insert, so the first song gets
    ''' 4100501 and every later song a number one higher.
    ''' </summary>
    Private article As Integer = 4100500

    ''' <summary>Adds a song to Headers in a group that the stand-in carries.</summary>
    Friend Sub AddSong(artist As String, album As String, genre As String, year As String, various As Boolean, track As Integer, title As String, added As Integer)
        article += 1
        ' Query binds values by position, so the nine values after the SQL must follow the order
        ' of the @v marks. An added value of 0 becomes today's date as an eight-digit yyyyMMdd
        ' number, while 20100101 is stored as given.
        Query("UMPData", "INSERT INTO [Headers] ([ArticleNumber], [NewsGroup], [SongTitle], [Artist], [Album], [Year], [Genre], [Track], [Bitrate], [VBR], [Various], [DoNotUse], [Saved], [DateAdded]) " &
              "VALUES (@v, 'alt.binaries.sounds.mp3.rock', @v, @v, @v, @v, @v, @v, 32, False, @v, False, False, @v)",
              article, title, artist, album, year, genre, track, various, If(added = 0, CInt(Format(Now, "yyyyMMdd")), added))
    End Sub

    ''' <summary>
    ''' Starts the program, adds the Songs rows, then has the program build gWhere from a temporary
    ''' account before putting the saved account rows back.
    ''' </summary>
    Private Sub Prepare()
        If prepared Then Return
        StartProgram()
        ' Each row's cells are read by column index in the order that the comment above Songs
        ' gives, and are converted implicitly to AddSong's parameter types.
        For i = 0 To Songs.GetLength(0) - 1
            AddSong(Songs(i, 0), Songs(i, 1), Songs(i, 2), Songs(i, 3), Songs(i, 4), Songs(i, 5), Songs(i, 6), Songs(i, 7))
        Next
        ' The account as the settings dialog saves it, only while the program builds gWhere at start.
        Dim columns = "[Provider], [UserName], [Password], [Port], [SSL], [LoginRequired]"
        ' The current account rows are kept here so that they can be written back once gWhere is
        ' built.
        Dim before = Query("UMPConfig", "SELECT " & columns & " FROM [Configuration]")
        ' Emptied first so that the inserted row is the only account in the table while the
        ' program reads it.
        Query("UMPConfig", "DELETE FROM [Configuration]")
        Query("UMPConfig", "INSERT INTO [Configuration] (" & columns & ") VALUES ('127.0.0.1', @v, @v, @v, False, True)",
              Environment.GetEnvironmentVariable("UMP_NNTP_USER"), Environment.GetEnvironmentVariable("UMP_NNTP_PASSWORD"), NntpPort)
        ' The loaded-newsgroup list and gWhere are cleared before UpdateNewsgroupData runs on the
        ' UI thread, so the clause comes from this call alone.
        Ui(Sub()
               gLoadedNewsgroups.Clear()
               gWhere = Nothing
               Call New UMP.Downloads().UpdateNewsgroupData()
           End Sub)
        ' Puts the saved rows back. ItemArray follows the column order of the SELECT, so each
        ' value lands in its own column. If the table was empty before, nothing is inserted.
        Query("UMPConfig", "DELETE FROM [Configuration]")
        For Each r As DataRow In before.Rows
            Query("UMPConfig", "INSERT INTO [Configuration] (" & columns & ") VALUES (@v, @v, @v, @v, @v, @v)", r.ItemArray)
        Next
        ' Every song was inserted under this group, so the clause must name it.
        Assert.Contains("alt.binaries.sounds.mp3.rock", gWhere)
        ' Set only after the check passes. A failed check leaves prepared False, and the next
        ' Fresh runs Prepare again.
        prepared = True
    End Sub

    ''' <summary>A newly made library window, shown, with filters and favourites off.</summary>
    Friend Function Fresh() As Form
        Prepare()
        Dim pl As Form = Nothing
        Ui(Sub()
               ' Disposing the default instance makes the next DefaultForm("Playlist") return a
               ' newly made window, as My.Forms creates a new instance once the old one is
               ' disposed.
               DefaultForm("Playlist").Dispose()
               gPrefs.Favs = False
               gPrefs.Filter = False
               ' Idle runs before the new window is made, so the window starts with no song
               ' current and an empty queue.
               Idle()
               pl = DefaultForm("Playlist")
               pl.Show()
           End Sub)
        Return pl
    End Function

    ''' <summary>
    ''' Leaves the player nothing to play or fetch: no song current (-1) and, unless kept, an empty queue.
    ''' </summary>
    Friend Sub Idle(Optional keepQueue As Boolean = False)
        If Not keepQueue Then gNowPlaying.Clear()
        gOKToPlay = False
        gPlayerChanged = False
        gPlayFromStart = False
        ' The play button's Tag holds the queue index of the current song, and -1 means none.
        CType(GetField(DefaultForm("frmMain"), "_btnPlay"), PictureBox).Tag = -1
    End Sub

    Friend Function Part(Of T)(pl As Form, name As String) As T
        ' Controls are read from their WithEvents backing fields, which carry a leading
        ' underscore, so "cboAge" reads the field _cboAge.
        Return CType(GetField(pl, "_" & name), T)
    End Function

    Friend Function Tree(pl As Form) As TreeView
        Return Part(Of TreeView)(pl, "treeSelection")
    End Function

    Friend Function Grid(pl As Form) As DataGridView
        Return Part(Of DataGridView)(pl, "DataGridView1")
    End Function

    ''' <summary>The values of one column of the grid, in row order.</summary>
    Friend Function Column(pl As Form, name As String) As List(Of String)
        ' Reads each row's bound data item by column name, so the values are the underlying data
        ' rather than the displayed cell text.
        Return Grid(pl).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.DataBoundItem(name))).ToList()
    End Function

    Friend Function Names(nodes As TreeNodeCollection) As List(Of String)
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()
    End Function

    ''' <summary>
    ''' Walks the path one level at a time, taking the first child whose Text matches. A name that
    ''' is not found throws from First, and an empty path returns Nothing.
    ''' </summary>
    Friend Function Node(pl As Form, ParamArray path() As String) As TreeNode
        Dim nodes = Tree(pl).Nodes
        Dim found As TreeNode = Nothing
        For Each p In path
            found = nodes.Cast(Of TreeNode).First(Function(n) n.Text = p)
            nodes = found.Nodes
        Next
        Return found
    End Function

    ''' <summary>Right-clicks the grid row and picks the named item of the menu that comes up.</summary>
    Friend Sub RowMenu(pl As Form, row As Integer, item As String)
        Dim g = Grid(pl)
        ' A right-button CellMouseDown on the row is sent straight to the handler, which sets up
        ' the grid's menu. Find then matches the item by its Name, and Single throws unless
        ' exactly one item matches.
        CallPrivate(pl, "DataGridView1_CellMouseDown", g, New DataGridViewCellMouseEventArgs(0, row, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
        g.ContextMenuStrip.Items.Find(item, False).Single().PerformClick()
    End Sub

    ''' <summary>Selects the one grid row whose column holds the value, as a click on it does.</summary>
    Friend Sub SelectRow(pl As Form, name As String, value As String)
        Dim g = Grid(pl)
        g.ClearSelection()
        ' IndexOf gives -1 when no row holds the value, and Rows(-1) then throws.
        g.Rows(Column(pl, name).IndexOf(value)).Selected = True
    End Sub

End Module

Public Class LibraryTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test's instance after the test, so every test ends with the shared
        ' connections closed.
        CloseConnections()
    End Sub

    <Fact>
    Public Sub TreeListsTheLibraryAndTheArtistRootOpensAnArtist()
        Dim pl = Fresh()
        Ui(Sub()
               Dim t = Tree(pl)
               Assert.Equal({"Artist", "Genre", "Playlists", "Now Playing", "Search Results"}, Names(t.Nodes))
               Assert.Equal({"Mixed Bag", "Quiet Hours"}, Names(Node(pl, "Artist", "Ada Lake").Nodes))
               ' The node Tag marks a various-artists album as "AV" and an ordinary album as "A".
               Assert.Equal("AV", Node(pl, "Artist", "Ada Lake", "Mixed Bag").Tag)
               Assert.Equal("A", Node(pl, "Artist", "Ada Lake", "Quiet Hours").Tag)
               Assert.Contains("Folk", Names(Node(pl, "Genre").Nodes))

               ' Selecting the Artist root lists one row per artist, in the same order as the
               ' tree's artist nodes.
               t.SelectedNode = Node(pl, "Artist")
               Dim artists = Column(pl, "Artist")
               Assert.Equal(Names(t.Nodes(gArtistNode).Nodes), artists)
               SelectRow(pl, "Artist", "Ben Rowe")
               ' A double-click on the selected artist row selects that artist's node, which lists
               ' Ben Rowe's two songs: Paper Kite from Mixed Bag and Late Train from Blue Notes.
               CallPrivate(pl, "DataGridView1_DoubleClick", Grid(pl), EventArgs.Empty)
               Assert.Same(Node(pl, "Artist", "Ben Rowe"), t.SelectedNode)
               Assert.Equal({"Paper Kite", "Late Train"}, Column(pl, "SongTitle"))
           End Sub)
    End Sub

    <Fact>
    Public Sub AnAlbumAVariousAlbumAndAGenreListTheirSongs()
        Dim pl = Fresh()
        Ui(Sub()
               Dim t = Tree(pl)
               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Quiet Hours")
               Assert.Equal({"Morning Fog", "Blue Moon", "Dust"}, Column(pl, "SongTitle"))
               ' A various-artists album lists every artist's songs on it, in track order.
               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Mixed Bag")
               Assert.Equal({"Side Step", "Paper Kite"}, Column(pl, "SongTitle"))
               t.SelectedNode = Node(pl, "Genre", "Folk")
               ' Intersect keeps the grid's order, so this checks that both Folk songs are listed
               ' with Leaf first, without fixing other Folk rows such as one added by another
               ' test.
               Assert.Equal({"Leaf", "Crackle"}, Column(pl, "SongTitle").Intersect({"Leaf", "Crackle"}))
               Assert.Equal({"Folk"}, Column(pl, "Genre").Distinct())
           End Sub)
    End Sub

    <Fact>
    Public Sub TheAgeListKeepsOnlySongsAddedSinceThen()
        Dim pl = Fresh()
        Ui(Sub()
               Dim t = Tree(pl)
               Dim age = Part(Of ComboBox)(pl, "cboAge")
               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Quiet Hours")
               age.SelectedItem = "30 Days"
               ' The node is selected again so that the list reloads under the new age. Dust,
               ' dated 20100101, drops out.
               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Quiet Hours")
               Assert.Equal({"Morning Fog", "Blue Moon"}, Column(pl, "SongTitle"))
               ' Old Timer's only song is dated 20100101, so the artist leaves the tree under 30
               ' Days.
               Assert.DoesNotContain("Old Timer", Names(Node(pl, "Artist").Nodes))
               age.SelectedItem = "All"
               ' Choosing All brings the artist back without the node being selected again.
               Assert.Contains("Old Timer", Names(Node(pl, "Artist").Nodes))
           End Sub)
    End Sub

    <Fact>
    Public Sub RefreshReloadsTheLibraryOnlyAfterACatalogUpdate()
        Dim pl = Fresh()
        Ui(Sub()
               AddSong("Cal Drift", "Night Bus", "Folk", "2011", False, 1, "Last Stop", 0)
               gUpdateApplied = False
               CallPrivate(pl, "timEnableUpdate_Tick", pl, EventArgs.Empty)
               CallPrivate(pl, "btnUpdate_Click", pl, EventArgs.Empty)
               ' With gUpdateApplied False, the tick and the click leave the tree as it was, so
               ' Cal Drift is missing although its row is in Headers.
               Assert.DoesNotContain("Cal Drift", Names(Node(pl, "Artist").Nodes))

               gUpdateApplied = True
               CallPrivate(pl, "timEnableUpdate_Tick", pl, EventArgs.Empty)
               CallPrivate(pl, "btnUpdate_Click", pl, EventArgs.Empty)
               Assert.Contains("Cal Drift", Names(Node(pl, "Artist").Nodes))
               ' The reload after an applied update also clears the flag.
               Assert.False(gUpdateApplied)
           End Sub)
    End Sub

    <Fact>
    Public Sub TypingOffersSuggestionsAndEnterListsTheMatches()
        Dim pl = Fresh()
        Ui(Sub()
               Dim mode = Part(Of ComboBox)(pl, "cboSearch")
               Dim text = Part(Of TextBox)(pl, "txtSearch")
               mode.SelectedItem = "Artist"
               Assert.Contains("Blue Fern", text.AutoCompleteCustomSource.Cast(Of String))
               ' In Artist mode only artist names are offered, so the title Blue Moon is left out.
               Assert.DoesNotContain("Blue Moon", text.AutoCompleteCustomSource.Cast(Of String))
               mode.SelectedItem = "Any"
               Assert.Contains("Blue Notes", text.AutoCompleteCustomSource.Cast(Of String))
               Assert.Contains("Blue Moon", text.AutoCompleteCustomSource.Cast(Of String))

               text.Text = " blue "
               ' The padded, lower-case " blue " matches Blue Moon by its title, Late Train by its
               ' album Blue Notes, and Leaf by its artist Blue Fern.
               CallPrivate(pl, "txtSearch_KeyUp", text, New KeyEventArgs(Keys.Enter))
               Assert.Same(Node(pl, "Search Results"), Tree(pl).SelectedNode)
               Assert.Equal({"Blue Moon", "Late Train", "Leaf"}, Column(pl, "SongTitle"))
           End Sub)
    End Sub

    <Fact>
    Public Sub WithABareNewsgroupClauseSongsAndSearchesStillList()
        Dim pl = Fresh()
        Dim kept = gWhere
        Try
            Ui(Sub()
                   ' As the program leaves gWhere when no newsgroup answered.
                   gWhere = "WHERE "
                   Tree(pl).SelectedNode = Node(pl, "Artist", "Ada Lake", "Quiet Hours")
                   Assert.Equal({"Morning Fog", "Blue Moon", "Dust"}, Column(pl, "SongTitle"))
                   Part(Of ComboBox)(pl, "cboSearch").SelectedItem = "Album"
                   Part(Of TextBox)(pl, "txtSearch").Text = "quiet hours"
                   CallPrivate(pl, "btnSearch_Click", pl, EventArgs.Empty)
                   Assert.Equal({"Morning Fog", "Blue Moon", "Dust"}, Column(pl, "SongTitle"))
               End Sub)
        Finally
            gWhere = kept
        End Try
    End Sub

    <Fact>
    Public Sub EachSearchModeMatchesItsOwnField()
        Dim pl = Fresh()
        Ui(Sub()
               Dim mode = Part(Of ComboBox)(pl, "cboSearch")
               Part(Of TextBox)(pl, "txtSearch").Text = "blue"
               ' Each entry pairs a search mode with the one title that "blue" finds in that
               ' field: artist Blue Fern gives Leaf, album Blue Notes gives Late Train, and song
               ' Blue Moon gives itself.
               For Each c In {"Artist:Leaf", "Album:Late Train", "Song:Blue Moon"}
                   mode.SelectedItem = c.Split(":"c)(0)
                   CallPrivate(pl, "btnSearch_Click", pl, EventArgs.Empty)
                   Assert.Equal({c.Split(":"c)(1)}, Column(pl, "SongTitle"))
               Next
               ' Blank text runs no search: the last results stay.
               Part(Of TextBox)(pl, "txtSearch").Text = "  "
               CallPrivate(pl, "btnSearch_Click", pl, EventArgs.Empty)
               Assert.Equal({"Blue Moon"}, Column(pl, "SongTitle"))
           End Sub)
    End Sub

End Class
