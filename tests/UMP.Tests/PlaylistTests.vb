Imports System.IO

''' <summary>
''' Each test drives the library window's playlist menus as a user would and checks the `.upl` files
''' on disk, so every test first deletes or rewrites the files it names.
''' </summary>
Public Class PlaylistTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after every test, even a failing one, so the next test does not find the databases
        ' still open.
        CloseConnections()
    End Sub

    Private Shared Function PlaylistFile(name As String) As String
        ' Playlists are files named after the playlist, with the `.upl` extension, in a `playlist`
        ' folder beside the program.
        Return Path.Combine(Application.StartupPath, "playlist", name & ".upl")
    End Function

    Private Shared Function Lines(name As String) As String()
        Return File.ReadAllLines(PlaylistFile(name))
    End Function

    Private Shared Function Song(artist As String, album As String, title As String) As String
        ' One playlist line after the `UMP!` header: artist, album and title joined by tabs.
        Return artist & vbTab & album & vbTab & title
    End Function

    ''' <summary>
    ''' While the body runs, hands each newly shown dialog to answer (message boxes are answered with
    ''' the given result), as a user would fill it in. Returns the message boxes' "caption: text".
    ''' </summary>
    Private Shared Function Answering(answer As Action(Of Form), body As Action, Optional boxes As DialogResult = DialogResult.Yes) As List(Of String)
        ' Records every dialog already answered, because a dialog stays in `OpenForms` for several
        ' ticks and must be filled in only once.
        Dim handled As New HashSet(Of Form)
        ' A Windows Forms timer ticks on the UI thread, so it still fires while the body is
        ' blocked in a modal dialog's message loop.
        Dim watcher As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler watcher.Tick, Sub()
                                     ' `ToList` takes a copy, since answering closes the form and
                                     ' changes `OpenForms` during the loop.
                                     For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                         ' Message boxes are left to `AnswerMessageBoxes`; only
                                         ' other visible modal forms, such as the InputBox or
                                         ' `SelectPlaylist`, are handed to `answer`.
                                         If f.Visible AndAlso f.Modal AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso handled.Add(f) Then answer(f)
                                     Next
                                 End Sub
        watcher.Start()
        Try
            ' The `Finally` stops the watcher even when the body throws, so a later test's dialogs
            ' are not answered by it.
            Return AnswerMessageBoxes(boxes, body)
        Finally
            watcher.Stop()
        End Try
    End Function

    ''' <summary>Types the text into the InputBox and presses OK.</summary>
    Private Shared Function Typing(text As String) As Action(Of Form)
        Return Sub(f)
                   ' `Single` throws if the form has zero or several text boxes, so an unexpected
                   ' dialog fails the test instead of being filled in.
                   f.Controls.OfType(Of TextBox)().Single().Text = text
                   ' Setting `DialogResult` on a modal form closes it and returns that result to
                   ' whatever showed it.
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Picks the playlist in the SelectPlaylist dialog (Nothing: Cancel) and notes what it listed.</summary>
    Private Shared Function Choosing(name As String, Optional listed As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(f)
                   Dim list = CType(GetField(f, "_lstPlaylists"), ListBox)
                   ' Copies the names the dialog offered before anything is picked, so a test can
                   ' check which playlists were listed.
                   If listed IsNot Nothing Then listed.AddRange(list.Items.Cast(Of String))
                   If name Is Nothing Then
                       CallPrivate(f, "btnCancel_Click", f, EventArgs.Empty)
                   Else
                       list.SelectedItem = name
                       CallPrivate(f, "btnOk_Click", f, EventArgs.Empty)
                   End If
               End Sub
    End Function

    Private Shared Sub StartPlaylist(name As String)
        ' A new playlist holding only the header line and no songs.
        File.WriteAllLines(PlaylistFile(name), {"UMP!"})
    End Sub

    <Fact>
    Public Sub RoadTripIsSavedListedLoadedRenamedAndRemoved()
        For Each n In {"Road Trip", "Long Drive"}
            ' Clears files left by an earlier run; `File.Delete` does not throw when the file is
            ' missing.
            File.Delete(PlaylistFile(n))
        Next
        Dim pl = Fresh()
        Ui(Sub()
               Dim t = Tree(pl)
               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Quiet Hours")
               ' Queues all three songs of the album; `Idle` is told to keep the queue so Save As
               ' has songs to write.
               CallPrivate(pl, "menuAlbumAddToNowPlaying_Click", pl, EventArgs.Empty)
               Idle(keepQueue:=True)
               t.SelectedNode = Node(pl, "Now Playing")
               Dim said = Answering(Typing("Road Trip"), Sub() RowMenu(pl, 0, "menuNowPlayingSaveAs"), DialogResult.OK)
               Idle()
               Assert.Equal({"Save Playlist: Playlist was saved."}, said)
               ' Songs are written in queue order under the header: 1 header line + 3 songs = 4
               ' lines.
               Assert.Equal({"UMP!", Song("Ada Lake", "Quiet Hours", "Morning Fog"), Song("Ada Lake", "Quiet Hours", "Blue Moon"), Song("Ada Lake", "Quiet Hours", "Dust")}, Lines("Road Trip"))

               t.SelectedNode = Node(pl, "Playlists")
               Assert.Contains("Road Trip", Column(pl, "Playlist"))
               RowMenu(pl, Column(pl, "Playlist").IndexOf("Road Trip"), "menuPlaylistLoadPlaylist")
               Assert.Equal({"Morning Fog", "Blue Moon", "Dust"}, gNowPlaying.Select(Function(s) s.SongTitle))
               ' `And` on Booleans is true only when all three flags are set, which is what asks
               ' the player to start the loaded list from its first song.
               Assert.True(gPlayFromStart And gPlayerChanged And gOKToPlay)
               Idle()

               ' Renaming moves the file, so the old name disappears while its 4 lines survive
               ' under the new name, and the grid selection follows the renamed row.
               Answering(Typing("Long Drive"), Sub() RowMenu(pl, Column(pl, "Playlist").IndexOf("Road Trip"), "menuPlaylistRename"))
               Assert.False(File.Exists(PlaylistFile("Road Trip")))
               Assert.Equal(4, Lines("Long Drive").Length)
               Assert.Equal("Long Drive", CStr(Grid(pl).SelectedRows(0).DataBoundItem("Playlist")))

               Dim asked = AnswerMessageBoxes(DialogResult.Yes, Sub() RowMenu(pl, Column(pl, "Playlist").IndexOf("Long Drive"), "menuPlaylistRemove"))
               Assert.Equal({"Remove Playlist: Are you sure you want to delete the selected playlist(s)?"}, asked)
               Assert.False(File.Exists(PlaylistFile("Long Drive")))
               Assert.DoesNotContain("Long Drive", Column(pl, "Playlist"))
           End Sub)
    End Sub

    <Fact>
    Public Sub ATakenNameIsNeitherOverwrittenNorRenamedOnto()
        StartPlaylist("Taken")
        StartPlaylist("Spare")
        Dim pl = Fresh()
        Ui(Sub()
               gNowPlaying.Add(New UMP.UMPPlayList With {.Artist = "Ada Lake", .Album = "Quiet Hours", .SongTitle = "Dust"})
               Tree(pl).SelectedNode = Node(pl, "Now Playing")
               ' Answering `Cancel` to the overwrite question must leave the existing file with
               ' just its header.
               Dim asked = Answering(Typing("Taken"), Sub() RowMenu(pl, 0, "menuNowPlayingSaveAs"), DialogResult.Cancel)
               Idle()
               Assert.Equal({"Playlist Exists: You already have a playlist by that name. Do you want to overwrite that playlist?"}, asked)
               Assert.Equal({"UMP!"}, Lines("Taken"))

               Tree(pl).SelectedNode = Node(pl, "Playlists")
               ' `No` to the overwrite question keeps both files as they were.
               Answering(Typing("Taken"), Sub() RowMenu(pl, Column(pl, "Playlist").IndexOf("Spare"), "menuPlaylistRename"), DialogResult.No)
               Assert.True(File.Exists(PlaylistFile("Spare")))
               Assert.Equal({"UMP!"}, Lines("Taken"))

               ' A name with a path separator is refused, with the reason, by Rename and by Save As.
               Dim refused = Answering(Typing("Spare/Two"), Sub() RowMenu(pl, Column(pl, "Playlist").IndexOf("Spare"), "menuPlaylistRename"), DialogResult.OK)
               ' The caption is the text before the first colon of "caption: text".
               Assert.Equal("Rename Playlist", refused.Single().Split(":"c)(0))
               Assert.True(File.Exists(PlaylistFile("Spare")))
               ' Save As is invoked through its click handler directly, without a selected Now
               ' Playing row.
               refused = Answering(Typing("Spare/Two"), Sub() CallPrivate(pl, "menuNowPlayingSaveAs_Click", pl, EventArgs.Empty), DialogResult.OK)
               Assert.Equal("Save Playlist", refused.Single().Split(":"c)(0))
               ' A refusal must show a reason, not the success message.
               Assert.NotEqual("Save Playlist: Playlist was saved.", refused.Single())
           End Sub)
    End Sub

    <Fact>
    Public Sub WithNoPlaylistFolderNoPlaylistIsListedOrOffered()
        Dim folder = Path.Combine(Application.StartupPath, "playlist")
        ' `Directory.Move` throws if the `-away` folder is already there, so a crashed earlier run
        ' makes this test fail here.
        Directory.Move(folder, folder & "-away")
        Try
            ' The library window opens on its Playlists node.
            Dim pl = Fresh()
            Ui(Sub()
                   Assert.Empty(Column(pl, "Playlist"))
                   Dim dialog = DefaultForm("SelectPlaylist")
                   ' The dialog is never shown, so its Load handler is called by hand to fill the
                   ' list.
                   CallPrivate(dialog, "SelectPlaylist_Load", dialog, EventArgs.Empty)
                   ' With an empty list there is nothing to choose, so OK stays disabled.
                   Assert.False(CType(GetField(dialog, "_btnOk"), Button).Enabled)
                   dialog.Dispose()
               End Sub)
        Finally
            ' Puts the folder back even when an assertion fails, since the other tests need it.
            Directory.Move(folder & "-away", folder)
        End Try
    End Sub

    <Fact>
    Public Sub AddToPlaylistAppendsSongsArtistsAlbumsAndGenres()
        StartPlaylist("Road Trip")
        StartPlaylist("Other List")
        Dim pl = Fresh()
        Ui(Sub()
               Dim t = Tree(pl)
               Dim listed As New List(Of String)
               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Quiet Hours")
               Answering(Choosing("Road Trip", listed), Sub() RowMenu(pl, Column(pl, "SongTitle").IndexOf("Blue Moon"), "menuSongsAddToPlaylist"))
               Assert.Contains("Other List", listed)

               t.SelectedNode = Node(pl, "Artist")
               ' An artist adds every song of that artist: Ben Rowe's two songs.
               Answering(Choosing("Road Trip"), Sub() RowMenu(pl, Column(pl, "Artist").IndexOf("Ben Rowe"), "menuArtistAddToPlaylist"))

               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Mixed Bag")
               ' The album node adds the whole album, including the track by another artist (Side
               ' Step and Paper Kite).
               Answering(Choosing("Road Trip"), Sub() CallPrivate(pl, "menuAlbumAddToPlaylist_Click", pl, EventArgs.Empty))

               t.SelectedNode = Node(pl, "Genre")
               Dim ambient = Column(pl, "Genre").IndexOf("Ambient")
               ' Ambient adds four songs: the three Quiet Hours songs and Late Train.
               Answering(Choosing("Road Trip"), Sub() RowMenu(pl, ambient, "menuGenreAddToPlaylist"))
               ' Cancel appends nothing.
               Answering(Choosing(Nothing), Sub() RowMenu(pl, ambient, "menuGenreAddToPlaylist"))

               ' Nothing is deduplicated; songs are appended in the order of the actions, so Blue
               ' Moon, Paper Kite and Late Train appear twice.
               Assert.Equal({"UMP!",
                             Song("Ada Lake", "Quiet Hours", "Blue Moon"),
                             Song("Ben Rowe", "Mixed Bag", "Paper Kite"), Song("Ben Rowe", "Blue Notes", "Late Train"),
                             Song("Ada Lake", "Mixed Bag", "Side Step"), Song("Ben Rowe", "Mixed Bag", "Paper Kite"),
                             Song("Ada Lake", "Quiet Hours", "Morning Fog"), Song("Ada Lake", "Quiet Hours", "Blue Moon"), Song("Ada Lake", "Quiet Hours", "Dust"), Song("Ben Rowe", "Blue Notes", "Late Train")},
                            Lines("Road Trip"))

               ' The playlist now playing is not offered as a target.
               t.SelectedNode = Node(pl, "Playlists")
               RowMenu(pl, Column(pl, "Playlist").IndexOf("Road Trip"), "menuPlaylistLoadPlaylist")
               ' Loading makes Road Trip the playlist now playing, which the dialog must then
               ' leave out.
               Idle()
               listed.Clear()
               t.SelectedNode = Node(pl, "Artist", "Ada Lake", "Quiet Hours")
               ' Cancels the dialog; the test only looks at what it offered.
               Answering(Choosing(Nothing, listed), Sub() RowMenu(pl, 0, "menuSongsAddToPlaylist"))
               Assert.Contains("Other List", listed)
               Assert.DoesNotContain("Road Trip", listed)
           End Sub)
    End Sub

End Class
