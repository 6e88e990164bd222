' Context-menu handlers for the playlist form either queue songs or whole artists into the global
' gNowPlaying list, or add artist, album or genre values to the filters. Each handler reads from
' the tree when lControl is "treeSelection", and from the grid's selected rows otherwise. When
' chkFiltersActive is checked, a filtered value is also pruned from the tree and from the grid's
' bound data. The affected tree branches are then rebuilt through ReloadArtists, ReloadGenres or
' ReloadAlbums, all of which read rows from GetTreeListData.
Imports System.Data.OleDb
Imports UMP.Globals
Partial Public Class Playlist
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each selected grid row becomes a new UMPPlayList appended to gNowPlaying, walking from the
    ''' highest selected index down to 0. Trailing Chr(0) characters are trimmed from each bound
    ''' text field, and IsLoaded starts False.
    ''' </summary>
    Private Sub menuSongsAddToNowPlaying_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSongsAddToNowPlaying.Click
        Dim objSong As UMPPlayList
        Dim row As DataGridViewRow

        For idx As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
            row = DataGridView1.SelectedRows(idx)
            objSong = New UMPPlayList
            objSong.Artist = row.DataBoundItem("Artist").ToString.TrimEnd(Chr(0))
            objSong.Album = row.DataBoundItem("Album").ToString.TrimEnd(Chr(0))
            objSong.SongTitle = row.DataBoundItem("SongTitle").ToString.TrimEnd(Chr(0))
            objSong.IsLoaded = False
            gNowPlaying.Add(objSong)
            ' Count is 1 only when this add put the first entry into the list, so the play
            ' button's Tag is reset to 0 just then; later adds leave it alone.
            If gNowPlaying.Count = 1 Then
                frmMain.btnPlay.Tag = 0
            End If
        Next
    End Sub


    ''' <summary>
    ''' A tree selection hands GetArtistSongs the selected node's text with mode 1; otherwise each
    ''' selected grid row's Artist is used.
    ''' </summary>
    Private Sub menuArtistPlayAllNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuArtistPlayAllNow.Click
        Dim objSong As UMPPlayList
        Dim playMode As Integer
        Dim row As DataGridViewRow

        playMode = 1
        If lControl = "treeSelection" Then
            GetArtistSongs(1, treeSelection.SelectedNode.Text)
        Else
            ' Only the first grid artist gets mode 1, and playMode is then set to 2 for the rest,
            ' the mode the add-to-now-playing handler uses for every artist. Three selected rows
            ' give calls with modes 1, 2, 2.
            For idx As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
                row = DataGridView1.SelectedRows(idx)
                objSong = New UMPPlayList
                GetArtistSongs(playMode, row.DataBoundItem("Artist").ToString.TrimEnd(Chr(0)))
                playMode = 2
            Next
        End If
        ' The current playlist name is cleared once the artists have been handed to
        ' GetArtistSongs, on both the tree path and the grid path.
        lCurrentPlaylist = ""
    End Sub


    Private Sub menuArtistAddToNowPlaying_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuArtistAddToNowPlaying.Click
        Dim row As DataGridViewRow

        ' Every selected artist goes to GetArtistSongs with mode 2, from the highest selected
        ' index down to 0.
        For idx As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
            row = DataGridView1.SelectedRows(idx)
            GetArtistSongs(2, row.DataBoundItem("Artist").ToString.TrimEnd(Chr(0)))
        Next
    End Sub


    Private Sub menuArtistAddToFiltered_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuArtistAddToFiltered.Click

        Dim objSong As UMPPlayList
        Dim row As DataGridViewRow

        ' On the tree path, only the selected node is filtered. On the grid path, every selected
        ' row's Artist is passed to AddToFilters.
        If lControl = "treeSelection" Then
            AddToFilters("ARTIST", treeSelection.SelectedNode.Text)
            If chkFiltersActive.Checked = True Then
                treeSelection.SelectedNode.Remove()     'Remove the node from the tree
            End If
        Else
            For Each row In DataGridView1.SelectedRows
                objSong = New UMPPlayList
                AddToFilters("ARTIST", row.DataBoundItem("Artist").ToString.TrimEnd(Chr(0)))
                If chkFiltersActive.Checked = True Then
                    ' The tree child to drop is picked by SelectedRows(0).Index, so this relies on
                    ' the artist node's children being in the same order as the grid rows.
                    treeSelection.Nodes.Item(gArtistNode).Nodes(DataGridView1.SelectedRows(0).Index).Remove()     'Node.Remove: Mono's root collection removes only its own nodes
                    row.DataBoundItem.Delete()     'The bound row: Mono's grid takes Rows.Remove off its own list only
                End If
            Next
        End If
        ' The genre branch is rebuilt once, after all selected artists have been filtered, and
        ' only while filters are active.
        If chkFiltersActive.Checked Then ReloadGenres()
    End Sub


    Private Sub menuAlbumAddToFiltered_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAlbumAddToFiltered.Click
        Dim row As DataGridViewRow
        Dim objSong As UMPPlayList

        If lControl = "treeSelection" Then
            AddToFilters("ALBUM", treeSelection.SelectedNode.Text)
            If chkFiltersActive.Checked = True Then
                treeSelection.SelectedNode.Remove()     'Remove the node from the tree
            End If
        Else
            For Each row In DataGridView1.SelectedRows
                objSong = New UMPPlayList
                AddToFilters("ALBUM", row.DataBoundItem("Album").ToString.TrimEnd(Chr(0)))
                If chkFiltersActive.Checked Then
                    treeSelection.Nodes.Item(gAlbumNode).Nodes(DataGridView1.SelectedRows(0).Index).Remove()     'Node.Remove: Mono's root collection removes only its own nodes
                    row.DataBoundItem.Delete()     'The bound row: Mono's grid takes Rows.Remove off its own list only
                End If
            Next
        End If
        ' Filtering albums rebuilds both the artist and genre branches, while the genre handler
        ' below rebuilds only the artist branch.
        If chkFiltersActive.Checked Then
            ReloadArtists()
            ReloadGenres()
        End If
    End Sub


    Private Sub menuGenreAddToFiltered_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGenreAddToFiltered.Click

        Dim objSong As UMPPlayList
        Dim row As DataGridViewRow

        If lControl = "treeSelection" Then
            AddToFilters("GENRE", treeSelection.SelectedNode.Text)
            If chkFiltersActive.Checked = True Then
                treeSelection.SelectedNode.Remove()     'Remove the node from the tree
            End If
        Else
            For Each row In DataGridView1.SelectedRows
                objSong = New UMPPlayList
                AddToFilters("GENRE", row.DataBoundItem("Genre").ToString.TrimEnd(Chr(0)))
                If chkFiltersActive.Checked Then
                    treeSelection.Nodes.Item(gGenreNode).Nodes(DataGridView1.SelectedRows(0).Index).Remove()     'Node.Remove: Mono's root collection removes only its own nodes
                    row.DataBoundItem.Delete()     'The bound row: Mono's grid takes Rows.Remove off its own list only
                End If
            Next
        End If
        If chkFiltersActive.Checked Then
            ReloadArtists()
        End If
    End Sub


    ''' <summary>
    ''' Clears and refills the artist branch as artist nodes with their albums as children. The
    ''' images are "Artist" and "Album", and the Tags are "A" or "AV".
    ''' </summary>
    Private Sub ReloadArtists()
        Dim dtTreeList As New DataTable
        Dim mArtist As String
        Dim mArtistIndex As Integer
        Dim mAlbumIndex As Integer
        Dim row As DataRow

        mArtist = ""
        mArtistIndex = -1
        mAlbumIndex = -1

        With treeSelection
            ' BeginUpdate holds off redrawing while nodes are cleared and added one by one, until
            ' EndUpdate.
            .BeginUpdate()
            .Nodes.Item(gArtistNode).Nodes.Clear()
            GetTreeListData(dtTreeList, "Artist")
            ' Grouping compares each row only with the previous one, so GetTreeListData has to
            ' return rows of the same artist next to each other; otherwise that artist gets a
            ' second node.
            For Each row In dtTreeList.Rows
                ' A new artist node starts whenever Artist differs from the previous row's. Rows
                ' (X,A1),(X,A2),(Y,B1) give mArtistIndex 0,0,1 and mAlbumIndex 0,1,0.
                If mArtist <> row.Item("Artist") Then
                    mArtistIndex += 1
                    .Nodes.Item(gArtistNode).Nodes.Add(row.Item("Artist").ToString).Tag = "A"
                    .Nodes.Item(gArtistNode).Nodes(mArtistIndex).ImageKey = "Artist"
                    .Nodes.Item(gArtistNode).Nodes(mArtistIndex).SelectedImageKey = "Artist"
                    ' Resetting to -1 makes the next album the first child, at index 0, under the
                    ' artist node just added.
                    mAlbumIndex = -1
                End If
                mAlbumIndex += 1
                ' Albums flagged Various get Tag "AV". All other albums get "A", the same Tag as
                ' the artist nodes.
                If row.Item("Various") = True Then
                    .Nodes.Item(gArtistNode).Nodes(mArtistIndex).Nodes.Add(row.Item("Album").ToString).Tag = "AV"
                Else
                    .Nodes.Item(gArtistNode).Nodes(mArtistIndex).Nodes.Add(row.Item("Album").ToString).Tag = "A"

                End If
                .Nodes.Item(gArtistNode).Nodes(mArtistIndex).Nodes(mAlbumIndex).ImageKey = "Album"
                .Nodes.Item(gArtistNode).Nodes(mArtistIndex).Nodes(mAlbumIndex).SelectedImageKey = "Album"
                mArtist = row.Item("Artist")
            Next
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the album branch as a flat list, with one node per row tagged "B" and no grouping.
    ''' </summary>
    Private Sub ReloadAlbums()
        Dim dtTreeList As New DataTable
        Dim mAlbum As Integer
        Dim row As DataRow

        mAlbum = -1

        treeSelection.Nodes.Item(gAlbumNode).Nodes.Clear()
        With treeSelection
            .BeginUpdate()
            GetTreeListData(dtTreeList, "Album")
            mAlbum = -1
            For Each row In dtTreeList.Rows
                ' The branch is cleared before the loop, so mAlbum always equals the index of the
                ' node just added, and that index is used to set its images.
                mAlbum += 1
                .Nodes.Item(gAlbumNode).Nodes.Add(row.Item("Album").ToString).Tag = "B"
                .Nodes.Item(gAlbumNode).Nodes(mAlbum).ImageKey = "Album"
                .Nodes.Item(gAlbumNode).Nodes(mAlbum).SelectedImageKey = "Album"
            Next
            .EndUpdate()
        End With


    End Sub

End Class
