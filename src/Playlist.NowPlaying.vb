' Runs the Playlist form's now-playing grid, its saved playlists and the library tree's Refresh
' and filter controls. The now-playing entries live in gNowPlaying and, for display, in NPtable,
' whose rows share the same indexes. frmMain.btnPlay.Tag holds the index of the current song, so
' every remove, move or clear adjusts it. Playlists are .upl files in the playlist folder under
' the startup path: a "UMP!" header line, then one Artist, Album, SongTitle line per song,
' separated by tabs. Saving rewrites a file, adding to a playlist appends to it, and loading fills
' gNowPlaying and raises the shared play flags.
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.IO

Partial Public Class Playlist
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polls shared state on every tick. btnUpdate.Tag records the button state: 1 when
    ''' gUpdateApplied makes Refresh active, 0 otherwise. btnUpdate_Click reads it to ignore clicks
    ''' while inactive.
    ''' </summary>
    Private Sub timEnableUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timEnableUpdate.Tick

        ' The no-entries label follows the grid on each tick, so it needs no update from the
        ' handlers that change the rows.
        If DataGridView1.RowCount = 0 Then
            lblNoEntries.Visible = True
        Else
            lblNoEntries.Visible = False
        End If

        If gUpdateApplied Then
            btnUpdate.Image = My.Resources.refresh
            btnUpdate.Cursor = Cursors.Hand
            toolTip.SetToolTip(btnUpdate, "Click Refresh to refresh your library.")
            ' timRefresh starts only on the tick where the Tag first turns to 1 while the form has
            ' focus. The line after sets the Tag even without focus, so a later tick does not
            ' start it.
            If btnUpdate.Tag <> 1 And Me.Focused = True Then
                btnUpdate.Tag = 1
                timRefresh.Enabled = True
            End If
            btnUpdate.Tag = 1
        Else
            btnUpdate.Image = My.Resources.refreshDis
            btnUpdate.Cursor = Cursors.Default
            toolTip.SetToolTip(btnUpdate, "When this button is active you click it" & vbCrLf & "to refresh your media library.")
            btnUpdate.Tag = 0
        End If

    End Sub

    ''' <summary>
    ''' Reloads the library view, but only while the timer has marked the button active with Tag 1.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        If btnUpdate.Tag = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' The tree must hold more than one node at its top level before artists, genres and the
        ' current selection are rebuilt. Downloads.UpdateNewsgroupData runs first, so the reload
        ' reads its results.
        If treeSelection.Nodes.Count > 1 Then
            Dim newUpdate As New Downloads
            newUpdate.UpdateNewsgroupData()
            newUpdate = Nothing
            ReloadArtists()
            ReloadGenres()
            TreeAfterSelect()
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Rebuilds the grid as a one-column "Playlist" table, with one row for each "UMP!" line found
    ''' in a .upl file. It selects the row whose name matches lRenamedPlaylist, or else the first
    ''' row.
    ''' </summary>
    Private Sub GetPlaylistList()

        Dim sFilename As String
        Dim aPlaylists() As String
        Dim listRowData As DataRow
        Dim listColumn As DataColumn
        Dim nList As DataTable = New DataTable("Generic")
        Dim sParts() As String
        Dim sLine As String
        Dim mySR As StreamReader
        Dim lCounter As Integer = -1, lSelectedRow As Integer = -1

        ' A missing playlist folder lists no playlists.
        aPlaylists = If(Directory.Exists(Application.StartupPath & "\playlist"), Directory.GetFiles(Application.StartupPath & "\playlist", "*.upl"), New String() {})

        ' The grid is bound to BindingSource1, and its data source is cleared before the new table
        ' is built, so the old rows drop out first.
        DataGridView1.DataSource = BindingSource1
        BindingSource1.DataSource = Nothing
        nList.Locale = System.Globalization.CultureInfo.InvariantCulture
        DataGridView1.ClearSelection()

        listColumn = New DataColumn("Playlist")
        listColumn.DataType = System.Type.[GetType]("System.String")
        nList.Columns.Add(listColumn)


        ' Each file is read to its end. Every line equal to "UMP!" adds a row, so a file with its
        ' single header line gives exactly one row.
        For Each sFilename In aPlaylists

            mySR = New StreamReader(sFilename)

            sLine = ""
            Do
                sLine = mySR.ReadLine
                If Not sLine Is Nothing Then
                    If sLine = "UMP!" Then
                        sParts = Split(sFilename.Replace(Path.DirectorySeparatorChar, "\"c), "\", , CompareMethod.Binary)
                        listRowData = nList.NewRow()
                        listRowData("Playlist") = Strings.Left(sParts(sParts.Count - 1), sParts(sParts.Count - 1).Length - 4)
                        lCounter += 1
                        ' lCounter is the index of the row just built, so lSelectedRow ends up as
                        ' the grid index of the renamed playlist.
                        If lRenamedPlaylist = Strings.Left(sParts(sParts.Count - 1), sParts(sParts.Count - 1).Length - 4) Then lSelectedRow = lCounter
                        nList.Rows.Add(listRowData)
                    End If
                End If
            Loop Until sLine Is Nothing
            mySR.Close()

        Next

        DataGridView1.RowTemplate.Height = 16

        BindingSource1.DataSource = nList
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' When no name matched, the first row is selected, if any row exists.
        If lSelectedRow > -1 Then
            DataGridView1.ClearSelection()
            DataGridView1.Rows(lSelectedRow).Selected = True
        Else
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Rows(0).Selected = True
            End If
        End If

        ' lRenamedPlaylist is cleared here so the name selects a row on this rebuild only.
        lContextMenu = menuPlaylist
        lMenu = "menuPlaylist"
        lRenamedPlaylist = ""

    End Sub


    ''' <summary>
    ''' Removes each selected entry from both gNowPlaying and NPtable. It refuses the current song
    ''' while the player exists and is not stopped.
    ''' </summary>
    Private Sub menuNowPlayingRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNowPlayingRemove.Click

        Dim lDelete As Boolean = True

        For Each row As DataGridViewRow In DataGridView1.SelectedRows

            lDelete = True

            If row.Index = frmMain.btnPlay.Tag Then
                If Not wavePlayer Is Nothing Then
                    If Not wavePlayer.PlaybackState = NAudio.Wave.PlaybackState.Stopped Then
                        MsgBox("You cannot delete this entry while it is playing or paused. Stop the player first and then you will be able to remove this entry.", MsgBoxStyle.Information, "Cannot Remove Entry")
                        lDelete = False
                    End If
                End If
            End If

            If lDelete Then
                ' Removing a row above the current song shifts it up by one. With Tag 5 and row 2
                ' removed, Tag becomes 4.
                If row.Index < frmMain.btnPlay.Tag Then frmMain.btnPlay.Tag -= 1
                ' gNowPlaying and the grid rows share indexes. The list entry is removed first
                ' because row.Index no longer points at the entry once the row is removed. The row
                ' goes from the bound NPtable: Mono's grid takes Rows.Remove off its own list only.
                gNowPlaying.RemoveAt(row.Index)
                NPtable.Rows.RemoveAt(row.Index)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Swaps each selected entry with the one above it in gNowPlaying and in NPtable's three
    ''' visible columns. It keeps btnPlay.Tag on the same song.
    ''' </summary>
    Private Sub menuNowPlayingMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNowPlayingMoveUp.Click

        Dim cCurrentSong As String, cUpSong As String
        Dim muPlay As UMPPlayList

        ' The first row has no row above it: with it selected nothing moves, as the menu means.
        If DataGridView1.Rows(0).Selected Then Exit Sub

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            ' The indexes are held in String variables, so the comparisons with Tag below rely on
            ' VB's implicit conversion.
            cCurrentSong = row.Index : cUpSong = row.Index - 1
            muPlay = gNowPlaying.Item(row.Index)
            gNowPlaying.Item(row.Index) = gNowPlaying.Item(row.Index - 1)
            gNowPlaying.Item(row.Index - 1) = muPlay
            muPlay = Nothing

            ' Tag follows the song that moved. With Tag 3, moving row 3 up gives Tag 2, and moving
            ' row 4 up gives Tag 4.
            If frmMain.btnPlay.Tag = cCurrentSong Then
                frmMain.btnPlay.Tag = cUpSong
            ElseIf frmMain.btnPlay.Tag = cUpSong Then
                frmMain.btnPlay.Tag = cCurrentSong
            End If

            ' The DataRows stay where they are. Only SongTitle, Artist and Album values are
            ' exchanged, so other columns of NPtable are not swapped.
            Dim tSongTitle As String = NPtable.Rows(row.Index)("SongTitle")
            Dim tArtist As String = NPtable.Rows(row.Index)("Artist")
            Dim tAlbum As String = NPtable.Rows(row.Index)("Album")

            NPtable.Rows(row.Index)("SongTitle") = NPtable.Rows(row.Index - 1)("SongTitle")
            NPtable.Rows(row.Index)("Artist") = NPtable.Rows(row.Index - 1)("Artist")
            NPtable.Rows(row.Index)("Album") = NPtable.Rows(row.Index - 1)("Album")
            NPtable.Rows(row.Index - 1)("SongTitle") = tSongTitle
            NPtable.Rows(row.Index - 1)("Artist") = tArtist
            NPtable.Rows(row.Index - 1)("Album") = tAlbum
            tSongTitle = Nothing : tArtist = Nothing : tAlbum = Nothing

            ' The selection follows the moved entry to its new position.
            DataGridView1.ClearSelection()
            DataGridView1.Rows(cUpSong).Selected = True

        Next

    End Sub

    ''' <summary>
    ''' Mirrors the move-up handler, swapping each selected entry with the one below it in both
    ''' lists and keeping Tag on the same song.
    ''' </summary>
    Private Sub menuNowPlayingMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNowPlayingMoveDown.Click

        Dim cCurrentSong As String, cDownSong As String
        Dim dTemp As Object

        ' The last row has no row below it: with it selected nothing moves, as the menu means.
        If DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected Then Exit Sub

        For Each row As DataGridViewRow In DataGridView1.SelectedRows

            cCurrentSong = row.Index : cDownSong = row.Index + 1
            dTemp = gNowPlaying.Item(row.Index)
            gNowPlaying.Item(row.Index) = gNowPlaying.Item(row.Index + 1)
            gNowPlaying.Item(row.Index + 1) = dTemp
            dTemp = Nothing

            ' With Tag 3, moving row 3 down gives Tag 4, and moving row 2 down gives Tag 2.
            If frmMain.btnPlay.Tag = cCurrentSong Then
                frmMain.btnPlay.Tag = cDownSong
            ElseIf frmMain.btnPlay.Tag = cDownSong Then
                frmMain.btnPlay.Tag = cCurrentSong
            End If

            ' As in move-up, only the three displayed column values are exchanged between the two
            ' rows.
            Dim tSongTitle As String = NPtable.Rows(row.Index)("SongTitle")
            Dim tArtist As String = NPtable.Rows(row.Index)("Artist")
            Dim tAlbum As String = NPtable.Rows(row.Index)("Album")

            NPtable.Rows(row.Index)("SongTitle") = NPtable.Rows(row.Index + 1)("SongTitle")
            NPtable.Rows(row.Index)("Artist") = NPtable.Rows(row.Index + 1)("Artist")
            NPtable.Rows(row.Index)("Album") = NPtable.Rows(row.Index + 1)("Album")
            NPtable.Rows(row.Index + 1)("SongTitle") = tSongTitle
            NPtable.Rows(row.Index + 1)("Artist") = tArtist
            NPtable.Rows(row.Index + 1)("Album") = tAlbum
            tSongTitle = Nothing : tArtist = Nothing : tAlbum = Nothing

            DataGridView1.ClearSelection()
            DataGridView1.Rows(cDownSong).Selected = True

        Next

    End Sub

    ''' <summary>
    ''' Sets lFilterDate to a yyyyMMdd string for the chosen number of days before now. "5 Days"
    ''' gives the date five days back in that format, and an unlisted choice falls back to the fixed
    ''' value.
    ''' </summary>
    Private Sub SetFilterDate()

        Select Case cboAge.SelectedItem
            Case "1 Day" : lFilterDate = Format(DateAdd(DateInterval.Day, -1, Now), "yyyyMMdd")
            Case "5 Days" : lFilterDate = Format(DateAdd(DateInterval.Day, -5, Now), "yyyyMMdd")
            Case "10 Days" : lFilterDate = Format(DateAdd(DateInterval.Day, -10, Now), "yyyyMMdd")
            Case "30 Days" : lFilterDate = Format(DateAdd(DateInterval.Day, -30, Now), "yyyyMMdd")
            Case "60 Days" : lFilterDate = Format(DateAdd(DateInterval.Day, -60, Now), "yyyyMMdd")
            Case "90 Days" : lFilterDate = Format(DateAdd(DateInterval.Day, -90, Now), "yyyyMMdd")
            Case Else : lFilterDate = "20090101"
        End Select

    End Sub

    ''' <summary>
    ''' Saves over the file named by lCurrentPlaylist, which is the playlist last loaded or saved.
    ''' </summary>
    Private Sub menuNowPlayingSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNowPlayingSave.Click

        SavePlaylist(lCurrentPlaylist)

    End Sub

    ''' <summary>
    ''' Changes are ignored while lLoading is set. Otherwise the filter date is recomputed before
    ''' the same reload that Refresh does.
    ''' </summary>
    Private Sub cboAge_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAge.SelectedValueChanged

        If lLoading Then Exit Sub
        SetFilterDate()
        If treeSelection.Nodes.Count > 1 Then
            ReloadArtists()
            ReloadGenres()
            TreeAfterSelect()
        End If

    End Sub

    ''' <summary>
    ''' Makes the first selected row the current song and raises the flags for the player. There
    ''' must be at least one selected row.
    ''' </summary>
    Private Sub menuNowPlayingPlayNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNowPlayingPlayNow.Click

        frmMain.btnPlay.Tag = DataGridView1.SelectedRows(0).Index
        gPlayerChanged = True
        gOKToPlay = True

    End Sub

    ''' <summary>
    ''' Asks to confirm only when a player exists and is not stopped, and the default button is No.
    ''' </summary>
    Private Sub menuNowPlayingClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNowPlayingClear.Click

        If wavePlayer IsNot Nothing Then
            If wavePlayer.PlaybackState <> NAudio.Wave.PlaybackState.Stopped Then
                If MsgBox("Clearing the playlist will stop the currently playing song. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Clear Playlist") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' The player is closed, the grid unbound and the list emptied. Tag -1 marks no current
        ' song, and clearing lCurrentPlaylist lets the next SavePlaylist adopt the name it saves
        ' under.
        frmMain.CloseWavePlayer()
        DataGridView1.DataSource = BindingSource1
        BindingSource1.DataSource = Nothing
        gNowPlaying.Clear()
        frmMain.btnPlay.Tag = -1
        gOKToPlay = False
        frmMain.tInterval.Enabled = False
        lCurrentPlaylist = ""

    End Sub

    ''' <summary>
    ''' Asks for a name until it is new or the user agrees to overwrite. No asks again, Yes keeps
    ''' sResponse at Yes and ends the loop, and Cancel or a blank name ends without saving.
    ''' </summary>
    Private Sub menuNowPlayingSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNowPlayingSaveAs.Click

        Dim response As String, sFile As String
        Dim sResponse As Integer

        Do
            response = InputBox("Enter the name you want to save this playlist as...", "Save Playlist As...", "")

            ' An empty or blank entry or a cancelled InputBox ends the save.
            If Trim(response) = "" Then Exit Sub
            sFile = Application.StartupPath & "\playlist\" & Trim(response) & ".upl"
            If File.Exists(sFile) Then
                sResponse = MsgBox("You already have a playlist by that name. Do you want to overwrite that playlist?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, "Playlist Exists")
                If sResponse = MsgBoxResult.Cancel Then Exit Sub
            Else : Exit Do
            End If
        Loop While sResponse = MsgBoxResult.No

        SavePlaylist(response)

    End Sub

    ''' <summary>
    ''' Writes the "UMP!" header and then one tab-separated line per gNowPlaying entry, in list
    ''' order. This format is what GetPlaylistList and the load handler read.
    ''' </summary>
    Private Sub SavePlaylist(ByVal oName As String)

        Dim np As UMPPlayList
        Dim sFile As String, fs As FileStream, sw As StreamWriter
        Dim lIndex As Integer

        sFile = Application.StartupPath & "\playlist\" & Trim(oName) & ".upl"
        ' FileMode.Create truncates an existing file, so the playlist is written whole. A name that
        ' is no file name (a path separator, say) is refused with the reason.
        Try
            fs = New FileStream(sFile, FileMode.Create, FileAccess.Write)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Playlist")
            Exit Sub
        End Try
        sw = New StreamWriter(fs)

        sw.WriteLine("UMP!")
        For lIndex = 0 To gNowPlaying.Count - 1
            np = gNowPlaying(lIndex)
            sw.WriteLine(np.Artist & vbTab & np.Album & vbTab & np.SongTitle)
        Next
        sw.Close()

        ' Only an empty current name is replaced, so a Save As while a playlist is current saves
        ' the copy but keeps the old name current.
        If lCurrentPlaylist = "" Then lCurrentPlaylist = oName

        MsgBox("Playlist was saved.", MsgBoxStyle.Information, "Save Playlist")

    End Sub

    ''' <summary>
    ''' Appends the collection's entries after the file's existing content, one tab-separated line
    ''' each. It writes no header line.
    ''' </summary>
    Private Sub SaveToPlaylist(ByVal oName As String, ByVal oCollection As Collection)

        Dim np As UMPPlayList
        Dim sFile As String, sw As StreamWriter

        sFile = Application.StartupPath & "\playlist\" & Trim(oName) & ".upl"
        ' The True argument opens the writer in append mode, so existing entries are kept.
        sw = New StreamWriter(sFile, True)

        For Each np In oCollection
            sw.WriteLine(np.Artist & vbTab & np.Album & vbTab & np.SongTitle)
        Next
        sw.Close()

    End Sub


    ''' <summary>
    ''' Replaces gNowPlaying with the songs of the first selected playlist. Exit For stops after one
    ''' row, even when several are selected.
    ''' </summary>
    Private Sub menuPlaylistLoadPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPlaylistLoadPlaylist.Click

        Dim sFile As String, sr As StreamReader, sLine As String
        Dim sParts() As String, np As UMPPlayList

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            gNowPlaying.Clear()
            ' Trailing null characters are trimmed from the bound value before it names the file
            ' and becomes lCurrentPlaylist.
            sFile = Application.StartupPath & "\playlist\" & row.DataBoundItem("Playlist").ToString.TrimEnd(Chr(0)) & ".upl"
            lCurrentPlaylist = row.DataBoundItem("Playlist").ToString.TrimEnd(Chr(0))
            sr = New StreamReader(sFile)
            sLine = ""
            Do
                sLine = sr.ReadLine
                If Not sLine Is Nothing Then
                    If sLine <> "UMP!" Then
                        ' Each non-header line needs at least two tabs, or sParts(2) is out of
                        ' range.
                        sParts = Split(sLine, vbTab, , CompareMethod.Binary)
                        np = New UMPPlayList
                        ' Each entry starts with IsLoaded False.
                        np.Artist = sParts(0) : np.Album = sParts(1) : np.SongTitle = sParts(2) : np.IsLoaded = False
                        gNowPlaying.Add(np)
                    End If
                End If
            Loop Until sLine Is Nothing
            sr.Close()

            ' These shared flags are what this handler leaves for the player: start from the
            ' beginning, the list has changed, and playing is allowed.
            gPlayFromStart = True : gPlayerChanged = True : gOKToPlay = True
            Exit For

        Next

    End Sub

    ''' <summary>
    ''' Lets the user pick a playlist, then appends the selected grid rows' songs to it. An empty
    ''' SelectedPlaylist means nothing was picked, and nothing is written.
    ''' </summary>
    Private Sub menuSongsAddToPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSongsAddToPlaylist.Click

        Dim np As UMPPlayList, lCollection As New Collection

        SelectPlaylist.CurrentPlaylist = lCurrentPlaylist
        SelectPlaylist.ShowDialog()

        If SelectPlaylist.SelectedPlaylist <> "" Then
            ' SelectedRows is walked from its last index down to 0, and the collection is built in
            ' that order.
            For lRow As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
                Dim row As DataGridViewRow = DataGridView1.SelectedRows(lRow)
                np = New UMPPlayList
                np.Artist = row.DataBoundItem("Artist").ToString.TrimEnd(Chr(0))
                np.Album = row.DataBoundItem("Album").ToString.TrimEnd(Chr(0))
                np.SongTitle = row.DataBoundItem("SongTitle").ToString.TrimEnd(Chr(0))
                lCollection.Add(np)
            Next

            SaveToPlaylist(SelectPlaylist.SelectedPlaylist, lCollection)
        End If

        ' The dialog is disposed on both paths, so the next use of SelectPlaylist starts from a
        ' fresh form.
        SelectPlaylist.Dispose()

    End Sub

    ''' <summary>
    ''' Stores the form's position and size in gPrefs only while the window is in the Normal state.
    ''' Nothing is stored during loading or while Location.X is 0.
    ''' </summary>
    Private Sub Playlist_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If lLoading Or Me.Location.X = 0 Then Exit Sub
        If Me.WindowState = FormWindowState.Normal Then
            gPrefs.PlayX = Me.Location.X : gPrefs.PlayY = Me.Location.Y
            gPrefs.PlayH = Me.Height : gPrefs.PlayW = Me.Width
        End If
    End Sub

    ''' <summary>
    ''' With lArtistCount still -1 and neither filter checkbox checked, the user is told that no
    ''' songs have been found yet. The tree then takes focus.
    ''' </summary>
    Private Sub Playlist_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown


        If lArtistCount = -1 Then
            If (chkFavorites.CheckState = CheckState.Checked) Or (chkFiltersActive.CheckState = CheckState.Checked) Then
                'nothing
            Else
                MsgBox("No Songs Have Been Discovered Yet. Please watch for the Refresh button on this screen to become active to reload your music library." & vbNewLine & "A small icon will appear in the lower right hand corner of your screen when more songs are being discovered.", MsgBoxStyle.Information, "Information")
            End If
        End If

        treeSelection.Focus()

    End Sub

    ''' <summary>
    ''' The menu is taken away on every press, so only the NodeMouseClick handler below can attach
    ''' and show one.
    ''' </summary>
    Private Sub treeSelection_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeSelection.MouseDown

        treeSelection.ContextMenuStrip = Nothing

    End Sub

    ''' <summary>
    ''' Picks the context menu from the clicked node's Tag letter and tree Level. A right click
    ''' first selects the node under the pointer, so the menu acts on that node.
    ''' </summary>
    Private Sub treeSelection_NodeMouseClick(ByVal sender As System.Object, ByVal e As TreeNodeMouseClickEventArgs) Handles treeSelection.NodeMouseClick

        lControl = "treeSelection"
        If e.Button = Windows.Forms.MouseButtons.Right Then treeSelection.SelectedNode = treeSelection.GetNodeAt(e.X, e.Y)

        ' Under "A", level 1 nodes get the artist menu and level 2 nodes the album menu. Under "B"
        ' and "G", only level 1 nodes get a menu.
        Select Case e.Node.Tag
            Case "A"
                Select Case e.Node.Level
                    Case 1 : treeSelection.ContextMenuStrip = menuArtist
                    Case 2 : treeSelection.ContextMenuStrip = menuAlbum
                    Case Else : treeSelection.ContextMenuStrip = Nothing
                End Select
            Case "B"
                If e.Node.Level = 1 Then
                    treeSelection.ContextMenuStrip = menuAlbum
                Else
                    treeSelection.ContextMenuStrip = Nothing
                End If
            Case "G" 'genre
                If e.Node.Level = 1 Then
                    treeSelection.ContextMenuStrip = menuGenre
                Else
                    treeSelection.ContextMenuStrip = Nothing
                End If
            Case "P" 'playlist
                treeSelection.ContextMenuStrip = Nothing
            Case "N" 'now playing
                treeSelection.ContextMenuStrip = Nothing
            Case "S"
                treeSelection.ContextMenuStrip = Nothing
            Case Else : treeSelection.ContextMenuStrip = Nothing
        End Select

        ' Mono asks a control for its context menu before it raises NodeMouseClick, while MouseDown has
        ' just taken the menu away, so the menu chosen above is opened here.
        If e.Button = Windows.Forms.MouseButtons.Right And Not treeSelection.ContextMenuStrip Is Nothing Then treeSelection.ContextMenuStrip.Show(treeSelection, e.Location)

    End Sub

    ''' <summary>
    ''' Appends every song of each selected artist to the chosen playlist. lTempPlaylist is cleared
    ''' before the GetArtistSongs calls, appended, and cleared again.
    ''' </summary>
    Private Sub menuArtistAddToPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuArtistAddToPlaylist.Click

        SelectPlaylist.CurrentPlaylist = lCurrentPlaylist
        SelectPlaylist.ShowDialog()

        If SelectPlaylist.SelectedPlaylist <> "" Then

            lTempPlaylist.Clear()

            ' As in the songs handler, SelectedRows is walked from its last index down to 0.
            For lRow As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
                Dim row As DataGridViewRow = DataGridView1.SelectedRows(lRow)
                GetArtistSongs(3, row.DataBoundItem("Artist").ToString.TrimEnd(Chr(0)))
            Next

            SaveToPlaylist(SelectPlaylist.SelectedPlaylist, lTempPlaylist)
            lTempPlaylist.Clear()
        End If

        SelectPlaylist.Dispose()

    End Sub

    ''' <summary>
    ''' A one-shot timer: its first tick hides the Refresh tooltip and disables the timer, until the
    ''' update timer starts it again.
    ''' </summary>
    Private Sub timRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timRefresh.Tick

        toolTip.Hide(btnUpdate)
        timRefresh.Enabled = False

    End Sub

End Class
