''' <summary>
''' Favourites and filters added from the library window's menus, the browser's lists with either
''' check box on, and the Edit Filters / Edit Favorites dialog. The rows and entries these tests add
''' start with "Zed " and go again afterwards.
''' </summary>
Public Class FilterTests
    Implements IDisposable

    ''' <summary>A fresh library window over the library and these songs (artist, album, genre, added).</summary>
    Private Shared Function Browse(ParamArray songs As Object()()) As Form
        ' Fresh runs before the songs are added and again after. The window from the later call is
        ' the one returned, so it opens with the songs already in place.
        Fresh()
        For Each s In songs
            ' Each song's title is its artist plus " Song", and its fourth value is passed last as
            ' the added value.
            AddSong(s(0), s(1), s(2), "2005", False, 1, s(0) & " Song", s(3))
        Next
        Return Fresh()
    End Function

    ''' <summary>
    ''' Alpha and Gamma share the genre Zed Rock. Beta is the only song in Zed Jazz, so filtering
    ''' that genre hides Beta alone.
    ''' </summary>
    Private Shared ReadOnly Alpha As Object() = {"Zed Alpha", "Zed Road", "Zed Rock", 0}
    Private Shared ReadOnly Beta As Object() = {"Zed Beta", "Zed Night", "Zed Jazz", 0}
    ''' <summary>
    ''' Gamma's added value 20100101 puts it outside the "30 Days" age limit, while Alpha's 0 keeps
    ''' it inside, as TheAgeLimitHoldsWithFavouritesOn shows.
    ''' </summary>
    Private Shared ReadOnly Gamma As Object() = {"Zed Gamma", "Zed Old", "Zed Rock", 20100101}

    Private Shared Function Mine(names As IEnumerable(Of String)) As String()
        ' Only the names these tests made are compared, so other entries in the shared library do
        ' not disturb the assertions.
        Return names.Where(Function(n) n.StartsWith("Zed ")).ToArray()
    End Function

    Private Shared Function Entries(table As String) As String()
        ' ORDER BY 1, 2 sorts by type and then description. The result is a fixed order of strings
        ' such as "ARTIST:Zed Alpha".
        Return Query("UMPData", "SELECT [FilterType], [Description] FROM [" & table & "] WHERE [Description] LIKE 'Zed %' ORDER BY 1, 2").
            Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)) & ":" & CStr(r(1))).ToArray()
    End Function

    ''' <summary>Right-clicks the tree node as a user does, checks that the named menu opens, and clicks its items.</summary>
    Private Shared Sub RightClick(pl As Form, path As String(), menu As String, ParamArray clicks() As String)
        Dim n = Node(pl, path)
        ' The node is scrolled into view so its bounds lie within the tree. The click lands 2
        ' pixels inside its top-left corner.
        n.EnsureVisible()
        Dim at As New Point(n.Bounds.X + 2, n.Bounds.Y + 2)
        ' MouseDown runs before NodeMouseClick, the order in which a real right-click arrives. The
        ' asserts after them check that the node was selected and that the named menu opened.
        CallPrivate(pl, "treeSelection_MouseDown", Tree(pl), New MouseEventArgs(MouseButtons.Right, 1, at.X, at.Y, 0))
        CallPrivate(pl, "treeSelection_NodeMouseClick", Tree(pl), New TreeNodeMouseClickEventArgs(n, MouseButtons.Right, 1, at.X, at.Y))
        Assert.Same(n, Tree(pl).SelectedNode)
        Dim strip = Part(Of ContextMenuStrip)(pl, menu)
        Assert.True(strip.Visible)
        For Each c In clicks
            CallPrivate(pl, c, pl, EventArgs.Empty)
        Next
        ' Closing the strip keeps it from staying open into the next right-click.
        strip.Close()
    End Sub

    Private Shared Sub Check(pl As Form, box As String, value As Boolean)
        Part(Of CheckBox)(pl, box).Checked = value
    End Sub

    ''' <summary>Clicks the library window's button and, while the dialog it opens is up, runs the body on it, then closes it.</summary>
    Private Shared Sub InDialog(pl As Form, button As String, body As Action(Of UMP.EditFilters))
        ' The button's handler does not return until the dialog closes. A WinForms timer, ticking
        ' on the UI thread inside that wait every 50 ms, finds the visible EditFilters and runs
        ' the body on it.
        Dim failure As Exception = Nothing
        Dim until = DateTime.Now.AddSeconds(20)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of UMP.EditFilters).FirstOrDefault(Function(f) f.Visible)
                                   ' Once 20 seconds have passed with no dialog, the body is still
                                   ' run once with Nothing, so the test fails instead of waiting
                                   ' forever.
                                   If dialog Is Nothing AndAlso DateTime.Now < until Then Return
                                   ' The timer stops before the body runs, so the body never runs
                                   ' twice.
                                   timer.Stop()
                                   Try
                                       body(dialog)
                                   Catch ex As Exception
                                       ' An exception thrown inside Tick would not reach the test,
                                       ' so it is kept here and rethrown after the button's
                                       ' handler returns.
                                       failure = ex
                                   End Try
                                   If dialog IsNot Nothing Then dialog.Close()
                               End Sub
        timer.Start()
        CallPrivate(pl, button, pl, EventArgs.Empty)
        timer.Stop()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Shared Function Items(dialog As Form, list As String) As String()
        Return Part(Of ListBox)(dialog, list).Items.Cast(Of String).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose removes the favourites and filters added by these tests, and then their songs.
        For Each table In {"Favorites", "Filtered"}
            Query("UMPData", "DELETE FROM [" & table & "] WHERE [Description] LIKE 'Zed %'")
        Next
        Query("UMPData", "DELETE FROM [Headers] WHERE [Artist] LIKE 'Zed %'")
        CloseConnections()
    End Sub

    <Fact>
    Public Sub MenusAddEntriesOnceAndTheBrowserHonoursThem()
        Dim pl = Browse(Alpha, Beta, Gamma)
        Ui(Sub()
               Dim t = Tree(pl)
               ' The second click on Add To Favorites must not store a second entry, and Entries
               ' checks this below.
               RightClick(pl, {"Artist", "Zed Alpha"}, "menuArtist", "menuArtistAddToFavorites_Click", "menuArtistAddToFavorites_Click")
               ' Right-click menu on a grid row of the genre list.
               t.SelectedNode = Node(pl, "Genre")
               SelectRow(pl, "Genre", "Zed Jazz")
               ' The handler is given the selected row's index and must answer with the genre
               ' menu.
               Dim e As New DataGridViewRowContextMenuStripNeededEventArgs(Grid(pl).SelectedRows(0).Index)
               CallPrivate(pl, "DataGridView1_RowContextMenuStripNeeded", Grid(pl), e)
               Assert.Same(Part(Of ContextMenuStrip)(pl, "menuGenre"), e.ContextMenuStrip)
               CallPrivate(pl, "menuGenreAddToFiltered_Click", pl, EventArgs.Empty)
               CallPrivate(pl, "menuGenreAddToFiltered_Click", pl, EventArgs.Empty)
               Assert.Equal({"ARTIST:Zed Alpha"}, Entries("Favorites"))
               Assert.Equal({"GENRE:Zed Jazz"}, Entries("Filtered"))

               Check(pl, "chkFavorites", True)
               ' With favourites on, the only Zed artist shown is the favourite, Zed Alpha.
               Assert.Equal({"Zed Alpha"}, Mine(Names(Node(pl, "Artist").Nodes)))
               t.SelectedNode = Node(pl, "Artist")
               Assert.Equal({"Zed Alpha"}, Mine(Column(pl, "Artist")))

               Check(pl, "chkFavorites", False)
               Check(pl, "chkFiltersActive", True)
               ' With filters on, filtering Zed Jazz hides Zed Beta from the artists, since Zed
               ' Jazz is Beta's only genre.
               Assert.Equal({"Zed Alpha", "Zed Gamma"}, Mine(Names(Node(pl, "Artist").Nodes)))
               Assert.Equal({"Zed Rock"}, Mine(Names(Node(pl, "Genre").Nodes)))
               Assert.Equal({"Zed Alpha", "Zed Gamma"}, Mine(Column(pl, "Artist")))
           End Sub)
    End Sub

    <Fact>
    Public Sub FilteringAGridRowWhileFiltersAreOnTakesOnlyThatRowAway()
        Dim pl = Browse(Alpha, Beta, Gamma)
        Ui(Sub()
               Check(pl, "chkFiltersActive", True)
               Tree(pl).SelectedNode = Node(pl, "Artist")
               SelectRow(pl, "Artist", "Zed Beta")
               CallPrivate(pl, "menuArtistAddToFiltered_Click", pl, EventArgs.Empty)
               Assert.Equal({"Zed Alpha", "Zed Gamma"}, Mine(Column(pl, "Artist")))
               Assert.Equal({"Zed Alpha", "Zed Gamma"}, Mine(Names(Node(pl, "Artist").Nodes)))
           End Sub)
    End Sub

    <Fact>
    Public Sub TheDialogListsEntriesByKindRemovesTheChosenOnesAndClearsATab()
        ' No songs are needed, because the dialog reads only the favourite and filter tables.
        Dim pl = Browse()
        Ui(Sub()
               For Each a In {"Zed Alpha", "Zed Beta"}
                   DataAccess.AddToFilters("ARTIST", a)
               Next
               DataAccess.AddToFilters("ALBUM", "Zed Road")
               DataAccess.AddToFilters("GENRE", "Zed Jazz")
               DataAccess.AddToFavorites("ARTIST", "Zed Gamma")
               InDialog(pl, "btnEditFilters_Click",
                        Sub(d)
                            Assert.Equal(" Edit Filters", d.Text)
                            Assert.Equal({"Zed Alpha", "Zed Beta"}, Mine(Items(d, "lstArtist")))
                            Assert.Equal({"Zed Road"}, Mine(Items(d, "lstAlbums")))
                            Assert.Equal({"Zed Jazz"}, Mine(Items(d, "lstGenre")))
                            Dim artists = Part(Of ListBox)(d, "lstArtist")
                            artists.ClearSelected()
                            ' Both artists are selected, so one Remove takes out two entries.
                            artists.SetSelected(artists.Items.IndexOf("Zed Alpha"), True)
                            artists.SetSelected(artists.Items.IndexOf("Zed Beta"), True)
                            CallPrivate(d, "mnuRemoveArtistItem_Click", d, EventArgs.Empty)
                            Assert.Empty(Mine(Items(d, "lstArtist")))
                            ' Tab index 2 is the genre tab, as the confirmation text shows.
                            Part(Of TabControl)(d, "TabControl1").SelectedIndex = 2
                            Dim asked = AnswerMessageBoxes(DialogResult.No, Sub() CallPrivate(d, "btnClearAll_Click", d, EventArgs.Empty))
                            Assert.Equal({"Remove Items: Are you sure you want to remove all of your Genre Filters?"}, asked)
                            Assert.Equal({"Zed Jazz"}, Mine(Items(d, "lstGenre")))
                            AnswerMessageBoxes(DialogResult.Yes, Sub() CallPrivate(d, "btnClearAll_Click", d, EventArgs.Empty))
                            Assert.Empty(Items(d, "lstGenre"))
                        End Sub)
               Assert.Equal({"ALBUM:Zed Road"}, Entries("Filtered"))
               ' Clear All removed every genre filter, not only the ones named "Zed ".
               Assert.Empty(Query("UMPData", "SELECT * FROM [Filtered] WHERE [FilterType] = 'GENRE'").Rows)

               InDialog(pl, "btnEditFavorites_Click",
                        Sub(d)
                            ' Edit Favorites opens the same dialog type; only its title differs.
                            Assert.Equal(" Edit Favorites", d.Text)
                            Assert.Equal({"Zed Gamma"}, Mine(Items(d, "lstArtist")))
                            Part(Of ListBox)(d, "lstArtist").SelectedItem = "Zed Gamma"
                            CallPrivate(d, "mnuRemoveArtistItem_Click", d, EventArgs.Empty)
                        End Sub)
               Assert.Empty(Entries("Favorites"))
           End Sub)
    End Sub

    <Fact>
    Public Sub AFavouriteArtistAlbumOrGenreIsListedEvenWhenFiltered()
        ' Zed Beta is filtered out but has the favourite album Zed Night, and Zed Delta has the
        ' favourite genre Zed Pop. Alpha and Gamma have no favourite, so they are not listed.
        Dim pl = Browse(Alpha, Beta, Gamma, New Object() {"Zed Delta", "Zed Far", "Zed Pop", 0})
        Ui(Sub()
               DataAccess.AddToFavorites("ALBUM", "Zed Night")
               DataAccess.AddToFavorites("GENRE", "Zed Pop")
               DataAccess.AddToFilters("ARTIST", "Zed Beta")
               ' With both on, favourites are listed and the filters are not applied.
               Check(pl, "chkFiltersActive", True)
               Check(pl, "chkFavorites", True)
               Assert.Equal({"Zed Beta", "Zed Delta"}, Mine(Names(Node(pl, "Artist").Nodes)))
               Assert.Equal({"Zed Jazz", "Zed Pop"}, Mine(Names(Node(pl, "Genre").Nodes)))
               Tree(pl).SelectedNode = Node(pl, "Artist")
               Assert.Equal({"Zed Beta", "Zed Delta"}, Mine(Column(pl, "Artist")))
           End Sub)
    End Sub

    <Fact>
    Public Sub FilteringAnAlbumHidesOnlyThatAlbum()
        ' Zed Alpha has two albums, so filtering one of them must leave the other under the same
        ' artist.
        Dim pl = Browse(Alpha, New Object() {"Zed Alpha", "Zed Lane", "Zed Rock", 0})
        Ui(Sub()
               Dim t = Tree(pl)
               Check(pl, "chkFiltersActive", True)
               RightClick(pl, {"Artist", "Zed Alpha", "Zed Road"}, "menuAlbum", "menuAlbumAddToFiltered_Click")
               Assert.Equal({"Zed Lane"}, Names(Node(pl, "Artist", "Zed Alpha").Nodes))
               t.SelectedNode = Node(pl, "Artist", "Zed Alpha")
               Assert.Equal({"Zed Lane"}, Column(pl, "Album").Distinct())
           End Sub)
    End Sub

    <Fact>
    Public Sub TheAgeLimitHoldsWithFavouritesOn()
        ' Alpha and Gamma are both favourites. Only Gamma's added value is older than the limit.
        Dim pl = Browse(Alpha, Beta, Gamma)
        Ui(Sub()
               DataAccess.AddToFavorites("ARTIST", "Zed Alpha")
               DataAccess.AddToFavorites("ARTIST", "Zed Gamma")
               Part(Of ComboBox)(pl, "cboAge").SelectedItem = "30 Days"
               Check(pl, "chkFavorites", True)
               Assert.Equal({"Zed Alpha"}, Mine(Names(Node(pl, "Artist").Nodes)))
               Tree(pl).SelectedNode = Node(pl, "Artist")
               Assert.Equal({"Zed Alpha"}, Mine(Column(pl, "Artist")))
               Tree(pl).SelectedNode = Node(pl, "Genre", "Zed Rock")
               ' Zed Rock holds both Alpha and Gamma, yet the grid under that genre keeps only
               ' Alpha.
               Assert.Equal({"Zed Alpha"}, Column(pl, "Artist").Distinct())
           End Sub)
    End Sub

End Class
