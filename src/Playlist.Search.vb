' Implements part of the Playlist form: the genre branch of the browsing tree, adding artists,
' albums and genres to favorites, playing or queueing their songs from the context menus, the
' free-text song search, and the grid's context-menu behaviour. Menu handlers read lControl to
' choose their source: the tree's selected node when it is "treeSelection", otherwise the grid's
' selected rows. The row context-menu handler sets lControl to "DataGridView1" and hands out
' lContextMenu, which GetSearchSongs sets to menuSongs. A search builds one SQL statement from
' gWhere plus a favorites or filter fragment and a date fragment, fills a DataTable and binds it
' to DataGridView1 through BindingSource1. Toggling the filter or favorites boxes saves the
' preference to gPrefs, reloads the tree lists and then refreshes the current selection.
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.Web
Imports System.Math
Imports System.Globalization
Imports System.Threading
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class Playlist
    Inherits System.Windows.Forms.Form

#Region " Tree Tasks "

    ''' <summary>
    ''' Rebuilds the genre children under the gGenreNode root from the rows GetTreeListData puts in
    ''' mTable for "Genre". BeginUpdate and EndUpdate keep the tree from repainting on every added
    ''' node.
    ''' </summary>
    Private Sub ReloadGenres()

        Dim mTable As New DataTable
        Dim mNodes As Integer = -1
        Dim mRow As DataRow

        With treeSelection
            .BeginUpdate()
            .Nodes.Item(Globals.gGenreNode).Nodes.Clear()

            GetTreeListData(mTable, "Genre")

            ' mNodes is the index of the node just added. This holds only because Clear empties
            ' the branch first, so the first row goes to index 0 and the third to index 2.
            mNodes = -1
            For Each mRow In mTable.Rows
                mNodes += 1
                ' Each genre child is tagged "G" and gets the "Genre" image for both its normal
                ' and selected states.
                .Nodes.Item(Globals.gGenreNode).Nodes.Add(mRow.Item("Genre").ToString).Tag = "G"
                .Nodes.Item(Globals.gGenreNode).Nodes(mNodes).ImageKey = "Genre"
                .Nodes.Item(Globals.gGenreNode).Nodes(mNodes).SelectedImageKey = "Genre"
            Next
            .EndUpdate()
        End With

    End Sub

#End Region

#Region " Browser "

    ''' <summary>
    ''' From the tree, the selected node's text is added as an ARTIST favorite. From the grid, each
    ''' selected row's Artist value is added once, with trailing NUL characters stripped so that
    ''' "Abba" followed by two Chr(0) is stored as "Abba".
    ''' </summary>
    Private Sub menuArtistAddToFavorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuArtistAddToFavorites.Click

        If lControl = "treeSelection" Then
            AddToFavorites("ARTIST", treeSelection.SelectedNode.Text)
        Else
            Dim mSong As UMPPlayList
            For Each mRow As DataGridViewRow In DataGridView1.SelectedRows
                mSong = New UMPPlayList
                AddToFavorites("ARTIST", mRow.DataBoundItem("Artist").ToString.TrimEnd(Chr(0)))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Follows the artist handler, using the ALBUM type and the Album column.
    ''' </summary>
    Private Sub menuAlbumAddToFavorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuAlbumAddToFavorites.Click

        If lControl = "treeSelection" Then
            AddToFavorites("ALBUM", treeSelection.SelectedNode.Text)
        Else
            Dim mSong As UMPPlayList
            For Each mRow As DataGridViewRow In DataGridView1.SelectedRows
                mSong = New UMPPlayList
                AddToFavorites("ALBUM", mRow.DataBoundItem("Album").ToString.TrimEnd(Chr(0)))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Follows the artist handler, using the GENRE type and the Genre column.
    ''' </summary>
    Private Sub menuGenreAddToFavorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGenreAddToFavorites.Click

        If lControl = "treeSelection" Then
            AddToFavorites("GENRE", treeSelection.SelectedNode.Text)
        Else
            Dim mSong As UMPPlayList
            For Each mRow As DataGridViewRow In DataGridView1.SelectedRows
                mSong = New UMPPlayList
                AddToFavorites("GENRE", mRow.DataBoundItem("Genre").ToString.TrimEnd(Chr(0)))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Acts only once the tree has more than one root node. The order matters: the preference is
    ''' stored first, both tree lists are reloaded under it, and TreeAfterSelect then refreshes the
    ''' grid for the current selection.
    ''' </summary>
    Private Sub chkFiltersActive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFiltersActive.CheckedChanged

        If treeSelection.Nodes.Count > 1 Then
            gPrefs.Filter = chkFiltersActive.Checked
            ReloadArtists()
            ReloadGenres()
            TreeAfterSelect()
        End If

    End Sub

    ''' <summary>
    ''' Follows the filter toggle, storing gPrefs.Favs instead. GetSearchSongs drops the filter
    ''' fragment whenever this box is checked.
    ''' </summary>
    Private Sub chkFavorites_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFavorites.CheckedChanged

        If treeSelection.Nodes.Count > 1 Then
            gPrefs.Favs = chkFavorites.Checked
            ReloadArtists()
            ReloadGenres()
            TreeAfterSelect()
        End If

    End Sub

    ''' <summary>
    ''' Queues each selected row's album through GetArtistSongs with mode 2, the mode the play-all
    ''' handlers use after their first call. This handler reads only the grid and ignores lControl.
    ''' </summary>
    Private Sub menuAlbumAddToNowPlaying_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuAlbumAddToNowPlaying.Click

        Dim mRow As DataGridViewRow

        ' GetRowCount with the Selected state counts the selected rows, and the loop walks them
        ' backwards. With 3 selected rows it reads SelectedRows(2), then (1), then (0).
        For mCount As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
            mRow = DataGridView1.SelectedRows(mCount)
            GetArtistSongs(2, mRow.DataBoundItem("Album").ToString.TrimEnd(Chr(0)))
        Next

    End Sub

    Private Sub menuGenreAddToNowPlaying_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGenreAddToNowPlaying.Click

        Dim mRow As DataGridViewRow

        For mCount As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
            mRow = DataGridView1.SelectedRows(mCount)
            GetArtistSongs(2, mRow.DataBoundItem("Genre").ToString.TrimEnd(Chr(0)))
        Next

    End Sub

    ''' <summary>
    ''' Only the first GetArtistSongs call gets mode 1; every later row gets mode 2. The tree path
    ''' always makes a single mode 1 call.
    ''' </summary>
    Private Sub menuAlbumPlayAllNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuAlbumPlayAllNow.Click

        Dim mPlayMode As Integer = 1

        If lControl = "treeSelection" Then
            GetArtistSongs(1, treeSelection.SelectedNode.Text)
        Else
            Dim mRow As DataGridViewRow
            Dim mSong As UMPPlayList
            For mCounter As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
                mRow = DataGridView1.SelectedRows(mCounter)
                mSong = New UMPPlayList
                GetArtistSongs(mPlayMode, mRow.DataBoundItem("Album").ToString.TrimEnd(Chr(0)))
                mPlayMode = 2
            Next
        End If

        ' The current playlist name is cleared after playing. The now-playing context menu then
        ' shows a disabled "Save Playlist" item.
        lCurrentPlaylist = ""

    End Sub

    ''' <summary>
    ''' Follows the album play-all handler, using the Genre column.
    ''' </summary>
    Private Sub menuGenrePlayAllNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGenrePlayAllNow.Click

        Dim mPlayMode As Integer = 1

        If lControl = "treeSelection" Then
            GetArtistSongs(1, treeSelection.SelectedNode.Text)
        Else
            Dim mRow As DataGridViewRow
            Dim mSong As UMPPlayList
            For mCounter As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
                mRow = DataGridView1.SelectedRows(mCounter)
                mSong = New UMPPlayList
                GetArtistSongs(mPlayMode, mRow.DataBoundItem("Genre").ToString.TrimEnd(Chr(0)))
                mPlayMode = 2
            Next
        End If

        lCurrentPlaylist = ""

    End Sub

    ''' <summary>
    ''' Runs the search for txtSearch in the field chosen in cboSearch, binds the result to the grid
    ''' and selects the first row. btnSearch_Click calls it only for non-blank text.
    ''' </summary>
    Private Sub GetSearchSongs()

        Dim mCommand As New OleDbCommand
        Dim mAdapter As New OleDbDataAdapter
        Dim mSQL As String
        Dim mTable As New DataTable

        mSQL = ""
        ' Keeps a song only if none of its artist, album or genre appears in Filtered under the
        ' matching FilterType. All three NOT IN tests must hold.
        Dim mFiltered As String = " AND ([Headers].[Artist] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ARTIST')" & _
                                  " AND [Headers].[Album] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ALBUM')" & _
                                  " AND [Headers].[Genre] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'GENRE')) "
        ' Keeps a song if any one of its artist, album or genre is listed in Favorites under the
        ' matching type.
        Dim mFavorites As String = " AND ([Headers].[Artist] IN (SELECT [Favorites].[Description] FROM [Favorites] WHERE [Favorites].[FilterType] = 'ARTIST')" & _
                                   " OR [Headers].[Album] IN (SELECT [Favorites].[Description] FROM [Favorites] WHERE [Favorites].[FilterType] = 'ALBUM')" & _
                                   " OR [Headers].[Genre] IN (SELECT [Favorites].[Description] FROM [Favorites] WHERE [Favorites].[FilterType] = 'GENRE')) "

        ' Always appended. lFilterDate goes into the SQL as text.
        Dim mDateAdded As String = " AND [DateAdded] >= " & lFilterDate

        ' Favorites take precedence over filters, so at most one of the two fragments survives.
        ' With both boxes checked only mFavorites is used. With only filters checked only
        ' mFiltered is used.
        If chkFiltersActive.Checked = False Or chkFavorites.Checked = True Then mFiltered = ""
        If chkFavorites.Checked = False Then mFavorites = ""

        ' The flag is raised before the tree selection moves to the search node and lowered at the
        ' end of this method.
        gSearching = True

        treeSelection.SelectedNode = treeSelection.Nodes.Item(gSearchNode)

        ' All four statements share the SELECT, WHERE and GROUP BY and differ only in the HAVING
        ' clause. Grouping on all seven columns collapses identical rows. If no case matches, mSQL
        ' stays empty.
        Select Case cboSearch.SelectedItem
            Case "Any"
                mSQL = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & _
                            gWhere & mFavorites & mFiltered & mDateAdded & _
                            " GROUP BY [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track]" & _
                            " HAVING [Artist] LIKE @Artist OR [Album] LIKE @Album OR [SongTitle] LIKE @Song ORDER BY [Artist], [Year], [Album], [Track]"
            Case "Artist"
                mSQL = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & _
                            gWhere & mFavorites & mFiltered & mDateAdded & _
                            " GROUP BY [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track]" & _
                            " HAVING [Artist] LIKE @Artist ORDER BY [Artist], [Year], [Album], [Track]"
            Case "Album"
                mSQL = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & _
                            gWhere & mFavorites & mFiltered & mDateAdded & _
                            " GROUP BY [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track]" & _
                            " HAVING [Album] LIKE @Album ORDER BY [Artist], [Year], [Album], [Track]"
            Case "Song"
                mSQL = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & _
                            gWhere & mFavorites & mFiltered & mDateAdded & _
                            " GROUP BY [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track]" & _
                            " HAVING [SongTitle] LIKE @Song ORDER BY [Artist], [Year], [Album], [Track]"
        End Select
        ' A bare gWhere ("WHERE ", no newsgroup clause) takes the first fragment without its AND.
        mSQL = mSQL.Replace("WHERE  AND ", "WHERE ")

        ' The grid is pointed at the song menu and BindingSource1 before the query runs.
        DataGridView1.ClearSelection()
        DataGridView1.ContextMenuStrip = menuSongs
        DataGridView1.DataSource = BindingSource1

        ' The shared connection is opened only when closed, and this method leaves it open.
        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If

        ' The row context-menu handler hands out lContextMenu, so the grid now shows the song
        ' menu.
        lContextMenu = menuSongs

        With mCommand
            ' OleDb binds parameters by position, not by name. For "Any" they must therefore be
            ' added in the order Artist, Album, Song, matching the HAVING clause. The text is
            ' trimmed and wrapped, so "  beat " becomes "%beat%".
            .Parameters.Clear()
            .CommandText = mSQL
            Select Case cboSearch.SelectedItem
                Case "Any"
                    .Parameters.AddWithValue("@Artist", "%" & Trim(txtSearch.Text) & "%")
                    .Parameters.AddWithValue("@Album", "%" & Trim(txtSearch.Text) & "%")
                    .Parameters.AddWithValue("@Song", "%" & Trim(txtSearch.Text) & "%")
                Case "Artist"
                    .Parameters.AddWithValue("@Artist", "%" & Trim(txtSearch.Text) & "%")
                Case "Album"
                    .Parameters.AddWithValue("@Album", "%" & Trim(txtSearch.Text) & "%")
                Case "Song"
                    .Parameters.AddWithValue("@Song", "%" & Trim(txtSearch.Text) & "%")
            End Select
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With

        ' The binding source is detached from the old table before the new one is filled.
        BindingSource1.DataSource = Nothing

        mAdapter.SelectCommand = mCommand
        mTable.Locale = CultureInfo.InvariantCulture
        mAdapter.Fill(mTable)

        ' Columns mapped as Hidden are left out of the bound properties. The grid therefore shows
        ' SongTitle, Artist, Album, Genre and Year as columns 0 to 4.
        mTable.Columns("Track").ColumnMapping = MappingType.Hidden
        mTable.Columns("Various").ColumnMapping = MappingType.Hidden
        DataGridView1.RowTemplate.Height = 16

        BindingSource1.DataSource = mTable

        ' Artist, in column 1, fills the spare width and never shrinks below 100 pixels. The other
        ' columns are measured to fit their content.
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridView1.Columns(1).MinimumWidth = 100
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        ' Each column except Artist has its measured width read, auto-sizing switched off, and
        ' that width restored. The columns keep the size computed for this result and stop
        ' re-measuring, while Artist keeps filling.
        For mCount As Integer = 0 To DataGridView1.Columns.Count - 1
            If mCount <> 1 Then
                Dim mWidth As Integer = DataGridView1.Columns(mCount).Width
                DataGridView1.Columns(mCount).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridView1.Columns(mCount).Width = mWidth
            End If
        Next

        ' Only a non-empty result gets a first row selected.
        If DataGridView1.RowCount > 0 Then DataGridView1.Rows(0).Selected = True

        mAdapter.Dispose()
        mCommand.Dispose()
        Globals.gSearching = False

    End Sub

    ''' <summary>
    ''' Rebuilds the search box's autocomplete list from the cached artist, album and song tables
    ''' for the chosen field. "Any" merges all three lists.
    ''' </summary>
    Private Sub cboSearch_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSearch.SelectedValueChanged

        txtSearch.AutoCompleteCustomSource.Clear()

        Select Case cboSearch.SelectedItem
            Case "Any"
                txtSearch.AutoCompleteCustomSource.AddRange((From d In lTableArtist.Rows.Cast(Of DataRow)() Select Text = d("Artist").ToString).ToArray)
                txtSearch.AutoCompleteCustomSource.AddRange((From d In lTableAlbum.Rows.Cast(Of DataRow)() Select Text = d("Album").ToString).ToArray)
                txtSearch.AutoCompleteCustomSource.AddRange((From d In lTableSong.Rows.Cast(Of DataRow)() Select Text = d("SongTitle").ToString).ToArray)
            Case "Artist"
                txtSearch.AutoCompleteCustomSource.AddRange((From d In lTableArtist.Rows.Cast(Of DataRow)() Select Text = d("Artist").ToString).ToArray)
            Case "Album"
                txtSearch.AutoCompleteCustomSource.AddRange((From d In lTableAlbum.Rows.Cast(Of DataRow)() Select Text = d("Album").ToString).ToArray)
            Case "Song"
                txtSearch.AutoCompleteCustomSource.AddRange((From d In lTableSong.Rows.Cast(Of DataRow)() Select Text = d("SongTitle").ToString).ToArray)
        End Select

    End Sub

    ''' <summary>
    ''' Enter runs the same path as the Search button, including its blank-text check.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        If e.KeyData = Keys.Enter Then
            btnSearch_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Window bounds are saved only in the Normal state, so a maximized size never replaces the
    ''' restore bounds. PlayMax is recorded on every move outside loading.
    ''' </summary>
    Private Sub Playlist_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move

        If lLoading = True Then Exit Sub
        If Me.WindowState = FormWindowState.Normal Then
            gPrefs.PlayX = Me.Location.X
            gPrefs.PlayY = Me.Location.Y
            gPrefs.PlayH = Me.Height
            gPrefs.PlayW = Me.Width
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            gPrefs.PlayMax = True
        Else
            gPrefs.PlayMax = False
        End If
    End Sub

#End Region

#Region " Popup Menu "

    ''' <summary>
    ''' The loop reads only SelectedRows at the last index and exits, so one row's artist and album
    ''' are passed to frmInfo. With no selection, frmInfo keeps its previous values.
    ''' </summary>
    Private Sub mnuSongsInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSongsInformation.Click

        Dim mRow As DataGridViewRow

        For mCount As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
            mRow = DataGridView1.SelectedRows(mCount)
            frmInfo.Artist = mRow.DataBoundItem("Artist").ToString.TrimEnd(Chr(0))
            frmInfo.Album = mRow.DataBoundItem("Album").ToString.TrimEnd(Chr(0))
            Exit For
        Next

        ' An info window that can take focus is already open: it is restored if minimized and then
        ' focused. Otherwise it is shown.
        If frmInfo.CanFocus Then
            If frmInfo.WindowState = FormWindowState.Minimized Then
                frmInfo.WindowState = FormWindowState.Normal
            End If
            frmInfo.Focus()
        Else
            frmInfo.Show()
        End If

    End Sub

#End Region

#Region " Form Handlers "

    Private Sub DataGridView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize
        ' Centres the label horizontally over the grid. A grid at Left 10 and 400 wide with a
        ' 100-wide label puts the label at 10 + 150 = 160.
        lblNoEntries.Left = DataGridView1.Left + ((DataGridView1.Width - lblNoEntries.Width) / 2)
    End Sub

    ''' <summary>
    ''' Sets lControl so the menu handlers act on grid rows. Right-clicking an unselected row
    ''' replaces the selection with that row, while right-clicking inside the selection keeps every
    ''' selected row.
    ''' </summary>
    Private Sub DataGridView1_RowContextMenuStripNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowContextMenuStripNeededEventArgs) Handles DataGridView1.RowContextMenuStripNeeded

        lControl = "DataGridView1"

        Dim mRow As DataGridViewRow

        If DataGridView1.Rows(e.RowIndex).Selected = False Then
            For Each mRow In DataGridView1.SelectedRows
                mRow.Selected = False
            Next
            DataGridView1.Rows(e.RowIndex).Selected = True
        End If

        ' With several rows selected, only the items of the active menu named in lMenu that work
        ' on a single row are disabled. A single selection re-enables the items of all three
        ' menus.
        If DataGridView1.SelectedRows.Count > 1 Then
            Select Case lMenu
                Case "menuSongs"
                    menuSongsPlaySample.Enabled = False
                    mnuSongsInformation.Enabled = False
                Case "menuPlaylist"
                    menuPlaylistLoadPlaylist.Enabled = False
                    menuPlaylistRename.Enabled = False
                    menuPlaylistRemove.Text = "Remove Playlists"
                Case "menuNowPlaying"
                    menuNowPlayingMoreInfo.Enabled = False
            End Select
        Else
            menuSongsPlaySample.Enabled = True
            mnuSongsInformation.Enabled = True
            menuPlaylistLoadPlaylist.Enabled = True
            menuPlaylistRename.Enabled = True
            menuPlaylistRemove.Text = "Remove Playlist"
            menuNowPlayingMoreInfo.Enabled = True
        End If

        e.ContextMenuStrip = lContextMenu

        ' For now-playing, Save is enabled only when a non-empty playlist name exists, and that
        ' name is shown in brackets. Move Up is off when the first row is selected, Move Down is
        ' off when the last row is selected, and Shuffle is off with a single row.
        If lMenu = "menuNowPlaying" Then
            If lCurrentPlaylist Is Nothing Then
                menuNowPlayingSave.Text = "Save Playlist"
                menuNowPlayingSave.Enabled = False
            ElseIf lCurrentPlaylist = "" Then
                menuNowPlayingSave.Text = "Save Playlist"
                menuNowPlayingSave.Enabled = False
            Else
                menuNowPlayingSave.Text = "Save Playlist [" & lCurrentPlaylist & "]"
                menuNowPlayingSave.Enabled = True
            End If

            If DataGridView1.Rows(0).Selected = True Then
                menuNowPlayingMoveUp.Enabled = False
            Else
                menuNowPlayingMoveUp.Enabled = True
            End If

            If DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = False Then
                menuNowPlayingMoveDown.Enabled = True
            Else
                menuNowPlayingMoveDown.Enabled = False
            End If

            If DataGridView1.RowCount = 1 Then
                menuNowPlayingShuffle.Enabled = False
            Else
                menuNowPlayingShuffle.Enabled = True
            End If
        End If

    End Sub

    ' Mono's grid never raises RowContextMenuStripNeeded, so a right click on a row asks for the
    ' row's menu here, and the grid shows it as its own menu when the button comes up.
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button <> Windows.Forms.MouseButtons.Right Or e.RowIndex < 0 Then Exit Sub
        Dim mArgs As New DataGridViewRowContextMenuStripNeededEventArgs(e.RowIndex)
        ' Calling the handler directly also sets lControl and the enabled state of the menu items.
        DataGridView1_RowContextMenuStripNeeded(DataGridView1, mArgs)
        DataGridView1.ContextMenuStrip = mArgs.ContextMenuStrip
    End Sub

    ' Mono's grid also makes a right-clicked row the only selected one; a right click inside the
    ' selection selects its rows again afterwards, so the menu acts on all of them.
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        ' The hit test finds the row under the pointer. Only a right click on a row that is
        ' already selected goes on.
        Dim mHit As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        If e.Button <> Windows.Forms.MouseButtons.Right Or mHit.RowIndex < 0 Then Exit Sub
        If DataGridView1.Rows(mHit.RowIndex).Selected = False Then Exit Sub
        ' The selected rows are copied before the grid changes its selection. BeginInvoke defers
        ' the reselection until the grid's own mouse handling has finished.
        Dim mRows As List(Of DataGridViewRow) = DataGridView1.SelectedRows.Cast(Of DataGridViewRow)().ToList()
        BeginInvoke(Sub() mRows.ForEach(Sub(r) r.Selected = True))
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text starts no search.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        If Trim(txtSearch.Text) <> "" Then
            GetSearchSongs()
        End If

    End Sub

    ''' <summary>
    ''' The mode is set before the shared EditFilters dialog opens modally, so the dialog sees it
    ''' when it loads.
    ''' </summary>
    Private Sub btnEditFilters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditFilters.Click

        gEditFilterMode = "FILTERS"
        EditFilters.ShowDialog()

    End Sub

    ''' <summary>
    ''' Uses the same dialog as the filter button, with the mode set to "FAVORITES".
    ''' </summary>
    Private Sub btnEditFavorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditFavorites.Click

        gEditFilterMode = "FAVORITES"
        EditFilters.ShowDialog()

    End Sub

#End Region

End Class
