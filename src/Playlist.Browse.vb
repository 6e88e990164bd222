' Builds the browse grid for the Playlist form from the tree on its left. A tree selection picks
' the list to show: distinct artists, albums or genres, the songs under one of them, or the
' in-memory now-playing queue. Each SQL query over [Headers] starts from the search clause in
' gWhere, adds at most one of the favorites or exclusion fragments, and always adds a date clause.
' Results reach DataGridView1 through BindingSource1. The song loader can also fill gNowPlaying or
' lTempPlaylist instead of the grid. Each list builder records its context menu in lContextMenu
' and lMenu, and btnPlay.Tag on the main form carries the index of the current queue entry.
Imports System.ComponentModel

Partial Public Class Playlist
    Inherits Form


    ''' <summary>
    ''' Sends the selected node to a loader. Tag names the branch and Level gives the depth, so a
    ''' root node (level 0) lists distinct values and a deeper node lists songs through
    ''' GetArtistSongs in display mode 0.
    ''' </summary>
    Private Sub TreeAfterSelect()

        Select Case treeSelection.SelectedNode.Tag
            Case "A"
                Select Case treeSelection.SelectedNode.Level
                    Case 0
                        GetNode0List()
                    Case 1, 2
                        ' For "A", level 1 is an artist and level 2 an album under that artist;
                        ' GetArtistSongs reads both from the tree itself.
                        GetArtistSongs(0)
                End Select

            Case "AV"
                Select Case treeSelection.SelectedNode.Level
                    Case 0
                        GetNode0List()
                    Case 1, 2
                        GetArtistSongs(0)
                End Select

            Case "B"
                Select Case treeSelection.SelectedNode.Level
                    Case 0
                        GetNode0List()
                    ' The node's text is passed, as GetArtistSongs reads it from the tree only
                    ' while a tree click set lControl, which comes after this selection.
                    Case 1
                        GetArtistSongs(0, treeSelection.SelectedNode.Text)
                End Select

            Case "G"
                Select Case treeSelection.SelectedNode.Level
                    Case 0
                        GetNode0List()
                    Case 1
                        GetArtistSongs(0, treeSelection.SelectedNode.Text)
                End Select

            Case "P"
                ' Playlist and now-playing nodes do not query [Headers] here: "P" goes to
                ' GetPlaylistList, and "N" shows the gNowPlaying queue.
                GetPlaylistList()

            Case "N"
                ShowNowPlaying()

            Case "S"
                ' A search runs only for non-blank text and only while gSearching is False, so
                ' reselecting the node cannot start a second search over one that is still
                ' running.
                If txtSearch.Text.Trim <> "" Then
                    If gSearching = False Then
                        GetSearchSongs()
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Lists the distinct artists, albums or genres for the selected root node into the grid and
    ''' sets the matching context menu. Each WHERE fragment is built first, then given a leading AND
    ''' or dropped according to gWhere and the two check boxes, so that exactly one WHERE keyword
    ''' starts the clause.
    ''' </summary>
    Private Sub GetNode0List()

        Dim oCommand As New OleDb.OleDbCommand
        Dim oAdapter As New OleDb.OleDbDataAdapter
        Dim oSQLStatement As String
        Dim oTable As New DataTable
        oSQLStatement = ""
        Dim oFilters, oFavorites As String
        oFilters = " ([Headers].[Artist] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ARTIST') AND [Headers].[Album] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ALBUM') " & _
        "AND [Headers].[Genre] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'GENRE')) "
        oFavorites = " ([Headers].[Artist] IN (SELECT [Favorites].[Description] FROM [Favorites] WHERE [Favorites].[FilterType] = 'ARTIST') OR [Headers].[Album] IN (SELECT [Favorites].[Description] FROM [Favorites] " & _
        "WHERE [Favorites].[FilterType] = 'ALBUM') OR [Headers].[Genre] IN (SELECT [Favorites].[Description] FROM [Favorites] " & _
        "WHERE [Favorites].[FilterType] = 'GENRE')) "
        ' lFilterDate is joined into the SQL text as it stands, so it must already be in a form
        ' the database accepts after ">=".
        Dim oFilterDate As String = " [DateAdded] >= " & lFilterDate
        Dim oSearchList As String = ""
        Me.Cursor = Cursors.WaitCursor
        ' CHECK IF FILTERING IS ON , IF FAVORITES ON - THEN FILTERS OFF
        ' gWHERE EXISTS FROM SEARCH - IAW 'AND' OR 'WHERE'
        ' IF THERE ARE CLAUSES ALREADY PREVIOUSLY IN THE WHERE, THEN ADD ADDITIONAL CLAUSES AS 'AND'
        ' ELSE ADD OTHERS AS 'WHERE'
        If gWhere <> "WHERE " Then
            oFilters = " AND " & oFilters
            oFavorites = " AND " & oFavorites
            oFilterDate = " AND " & oFilterDate
        ElseIf chkFiltersActive.Checked = True Or chkFavorites.Checked = True Then
            oFilterDate = " AND " & oFilterDate
        End If

        ' Favorites take priority over filters, so at most one of the two fragments reaches the
        ' query. Example: gWhere is a bare "WHERE ", Filters is checked and Favorites is not. The
        ' date fragment got its AND above, oFavorites is emptied below, and the clause becomes
        ' WHERE ([Artist] NOT IN ...) AND [DateAdded] >= lFilterDate.
        If chkFiltersActive.Checked = False Or chkFavorites.Checked = True Then
            oFilters = ""
        End If

        If chkFavorites.Checked = False Then
            oFavorites = ""
        End If

        oSearchList = gWhere
        ' GROUP BY on the single column gives one row per distinct value, sorted by the same
        ' column. Any other Tag leaves the statement empty.
        Select Case treeSelection.SelectedNode.Tag
            Case "A"
                oSQLStatement = "SELECT [Headers].[Artist] FROM [Headers]" & oSearchList & oFavorites & oFilters & oFilterDate & " GROUP BY [Headers].[Artist] ORDER BY [Headers].[Artist]"
                ' lContextMenu and lMenu record which right-click menu belongs to the list now in
                ' the grid.
                lContextMenu = menuArtist
                lMenu = "menuArtist"

            Case "B"
                oSQLStatement = "SELECT [Headers].[Album] FROM [Headers]" & oSearchList & oFavorites & oFilters & oFilterDate & " GROUP BY [Headers].[Album] ORDER BY [Headers].[Album]"
                lContextMenu = menuAlbum
                lMenu = "menuAlbum"

            Case "G"
                oSQLStatement = "SELECT [Headers].[Genre] FROM [Headers]" & oSearchList & oFavorites & oFilters & oFilterDate & " GROUP BY [Headers].[Genre] ORDER BY [Headers].[Genre]"
                lContextMenu = menuGenre
                lMenu = "menuGenre"
        End Select

        ' The shared connection is opened only when it is closed and is left open afterwards for
        ' the other loaders.
        If cnConn.State = ConnectionState.Closed Then cnConn.Open()
        oCommand.CommandText = oSQLStatement
        oCommand.Connection = cnConn
        oAdapter.SelectCommand = oCommand
        oAdapter.Fill(oTable)

        DataGridView1.DataSource = BindingSource1
        oTable.Locale = System.Globalization.CultureInfo.InvariantCulture
        DataGridView1.RowTemplate.Height = 16

        ' Binding the new table to BindingSource1 swaps the grid contents in one step. The wait
        ' cursor set above is cleared only when every step succeeds.
        BindingSource1.DataSource = oTable
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Fills the caller's table with the distinct rows for one tree branch. oType "Artist" gives
    ''' artist, album and Various triples, so one row exists per album under each artist. "Album"
    ''' and "Genre" give a single column. It uses the same clause assembly as GetNode0List.
    ''' </summary>
    Private Sub GetTreeListData(ByRef oData As DataTable, ByVal oType As String)

        Dim iTop, iLeft As Integer
        Dim oCurrentNodeText As String = ""
        iTop = -1
        iLeft = -1
        Dim oCommand As New OleDb.OleDbCommand
        Dim oAdapter As New OleDb.OleDbDataAdapter
        Dim oSQLStatement As String
        oSQLStatement = ""
        Dim oFilters, oFavorites, oFilterDate As String
        ' FIND WHERE GLOBAL FILTERING IS APPLIED
        oFilters = " [Headers].[Artist] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ARTIST') AND [Headers].[Album] " & _
        "NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ALBUM') " & _
        "AND [Headers].[Genre] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'GENRE')"

        ' In brackets, as in the other lists, so the newsgroup and age clauses hold for all three ORs.
        oFavorites = " ([Headers].[Artist] IN (SELECT [Favorites].[Description] FROM [Favorites] WHERE [Favorites].[FilterType] = 'ARTIST') OR [Headers].[Album] IN (SELECT [Favorites].[Description] FROM [Favorites] " & _
        "WHERE [Favorites].[FilterType] = 'ALBUM') OR [Headers].[Genre] IN (SELECT [Favorites].[Description] FROM [Favorites] " & _
        "WHERE [Favorites].[FilterType] = 'GENRE'))"

        oFilterDate = " [DateAdded] >= " & lFilterDate

        Dim oSearchList As String = ""
        ' gUpdateApplied is reset on every refresh of tree data.
        gUpdateApplied = False

        If gWhere <> "WHERE " Then
            oFilters = " AND " & oFilters
            oFavorites = " AND " & oFavorites
            oFilterDate = " AND " & oFilterDate
        ElseIf chkFiltersActive.Checked = True Or chkFavorites.Checked = True Then
            oFilterDate = " AND " & oFilterDate
        End If

        If chkFiltersActive.Checked = False Or chkFavorites.Checked = True Then
            oFilters = ""
        End If

        If chkFavorites.Checked = False Then
            oFavorites = ""
        End If

        oSearchList = gWhere
        ' Clear removes the rows but keeps the columns, so Fill appends into the existing schema
        ' instead of mixing old and new rows.
        oData.Clear()

        Select Case oType
            Case "Artist"
                oSQLStatement = "SELECT [Headers].[Artist], [Headers].[Album], [Headers].[Various] FROM [Headers]" & oSearchList & oFavorites & oFilters & oFilterDate & " GROUP BY [Headers].[Artist], [Headers].[Album], [Headers].[Various] ORDER BY [Headers].[Artist], [Headers].[Album]"
            Case "Album"
                oSQLStatement = "SELECT [Headers].[Album] FROM [Headers]" & oSearchList & oFavorites & oFilters & oFilterDate & " GROUP BY [Headers].[Album] ORDER BY [Headers].[Album]"
            Case "Genre"
                oSQLStatement = "SELECT [Headers].[Genre] FROM [Headers]" & oSearchList & oFavorites & oFilters & oFilterDate & " GROUP BY [Headers].[Genre] ORDER BY [Headers].[Genre]"
        End Select

        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If

        With oCommand
            .Parameters.Clear()
            .CommandText = oSQLStatement

            .CommandType = CommandType.Text
            .Connection = cnConn
        End With
        oAdapter.SelectCommand = oCommand
        ' The connection stays open here; only the command is disposed.
        oAdapter.Fill(oData)   ' Fill DataTable with matching records
        oCommand.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the songs for the selected artist, album or genre. oPlayAll picks the destination: 0
    ''' shows them in the grid, 1 replaces gNowPlaying and starts playback, 3 appends to
    ''' lTempPlaylist, and any other value appends to gNowPlaying without starting. oItemData
    ''' supplies the key when it is not taken from the tree node.
    ''' </summary>
    Private Sub GetArtistSongs(ByVal oPlayAll As Integer, Optional ByVal oItemData As String = "")

        Dim oCommand As New OleDb.OleDbCommand
        Dim oAdapter As New OleDb.OleDbDataAdapter
        Dim oSQLStatement As String
        Dim oTable As New DataTable
        oSQLStatement = ""
        Dim oFilters, oFavorites, oFilterDate As String
        ' These fragments carry their own leading AND and are placed straight after gWhere; after a
        ' bare "WHERE " the first one loses it below.
        oFilters = " AND ([Headers].[Artist] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ARTIST') AND [Headers].[Album] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'ALBUM') " & _
        "AND [Headers].[Genre] NOT IN (SELECT [Filtered].[Description] FROM [Filtered] WHERE [Filtered].[FilterType] = 'GENRE')) "

        oFavorites = " AND ([Headers].[Artist] IN (SELECT [Favorites].[Description] FROM [Favorites] WHERE [Favorites].[FilterType] = 'ARTIST') OR [Headers].[Album] IN (SELECT [Favorites].[Description] FROM [Favorites] " & _
        "WHERE [Favorites].[FilterType] = 'ALBUM') OR [Headers].[Genre] IN (SELECT [Favorites].[Description] FROM [Favorites] " & _
        "WHERE [Favorites].[FilterType] = 'GENRE')) "

        oFilterDate = " AND [DateAdded] >= " & lFilterDate

        ' As in the list builders, a checked Favorites box removes the filter fragment, so
        ' favorites and exclusions are never applied together.
        If chkFiltersActive.Checked = False Or chkFavorites.Checked = True Then
            oFilters = ""
        End If

        If chkFavorites.Checked = False Then
            oFavorites = ""
        End If

        Select Case treeSelection.SelectedNode.Tag
            Case "A"
                Select Case treeSelection.SelectedNode.Level
                    Case 0, 1
                        ' Grouping on every selected column with HAVING on the key returns each
                        ' distinct song once for that artist. Example: two identical rows for one
                        ' track collapse into one grid line.
                        oSQLStatement = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & gWhere & oFavorites & oFilters & oFilterDate & " GROUP BY [SongTitle], [Artist], " & _
                        "[Album], [Genre], [Year], [Various], [Track] HAVING [Artist]= @Artist ORDER BY [Year], [Genre], [Album], [Track]"
                    Case 2
                        oSQLStatement = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & gWhere & oFavorites & oFilters & oFilterDate & " GROUP BY [SongTitle], [Artist], " & _
                        "[Album], [Genre], [Year], [Various], [Track] HAVING [Artist]= @Artist AND [Album] = @Album ORDER BY [Track]"
                End Select

            Case "AV"
                oSQLStatement = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & gWhere & oFavorites & oFilters & oFilterDate & " GROUP BY [SongTitle], [Artist], " & _
                          "[Album], [Genre], [Year], [Various], [Track] HAVING [Album] = @Album ORDER BY [Track]"

            Case "B"
                oSQLStatement = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & gWhere & oFavorites & oFilters & oFilterDate & " GROUP BY [SongTitle], [Artist], " & _
                "[Album], [Genre], [Year], [Various], [Track] HAVING [Album]= @Album ORDER BY [Artist], [Year], [Genre], [Track]"

            Case "G"
                oSQLStatement = "SELECT [SongTitle], [Artist], [Album], [Genre], [Year], [Various], [Track] FROM [Headers] " & gWhere & oFavorites & oFilters & oFilterDate & " GROUP BY [SongTitle], [Artist], " & _
                "[Album], [Genre], [Year], [Various], [Track] HAVING [Genre]= @Genre ORDER BY [Artist], [Year], [Album], [Track]"
        End Select
        ' A bare gWhere ("WHERE ", no newsgroup clause) takes the first fragment without its AND.
        oSQLStatement = oSQLStatement.Replace("WHERE  AND ", "WHERE ")

        ' Only display mode 0 touches the grid's binding and the context menu, so queue loads
        ' leave the current view in place.
        If oPlayAll = 0 Then
            lContextMenu = menuSongs
            lMenu = "menuSongs"
            DataGridView1.DataSource = BindingSource1
        End If


        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If

        ' OleDb binds parameters by position, not by name, so the AddWithValue calls must follow
        ' the order of the @ markers in the SQL, which for level 2 is Artist and then Album.
        With oCommand
            .Parameters.Clear()
            .CommandText = oSQLStatement

            Select Case treeSelection.SelectedNode.Tag
                Case "A"
                    Select Case treeSelection.SelectedNode.Level
                        Case 0, 1
                            If oPlayAll = 0 Then
                                .Parameters.AddWithValue("@Artist", treeSelection.SelectedNode.Text)
                            Else
                                .Parameters.AddWithValue("@Artist", oItemData)
                            End If
                        Case 2
                            ' At level 2 the node is an album, so the artist comes from its parent
                            ' node.
                            .Parameters.AddWithValue("@Artist", treeSelection.SelectedNode.Parent.Text)
                            .Parameters.AddWithValue("@Album", treeSelection.SelectedNode.Text)
                    End Select

                Case "AV"
                    .Parameters.AddWithValue("@Album", treeSelection.SelectedNode.Text)

                Case "B"
                    ' lControl tells whether the tree was the last control used. If it was, the
                    ' node text is the key; otherwise the caller's oItemData is used.
                    If lControl = "treeSelection" Then
                        .Parameters.AddWithValue("@Album", treeSelection.SelectedNode.Text)
                    Else
                        .Parameters.AddWithValue("@Album", oItemData)
                    End If

                Case "G"
                    If lControl = "treeSelection" Then
                        .Parameters.AddWithValue("@Genre", treeSelection.SelectedNode.Text)
                    Else
                        .Parameters.AddWithValue("@Genre", oItemData)
                    End If

            End Select
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With
        DataGridView1.ClearSelection()

        ' The command is finished at this point; the branches differ only in where the fetched
        ' rows go.
        Select Case oPlayAll

            Case 0
                BindingSource1.DataSource = Nothing
                oAdapter.SelectCommand = oCommand
                oTable.Locale = System.Globalization.CultureInfo.InvariantCulture

                oAdapter.Fill(oTable) ' Fill DataTable with matching records
                ' Hidden columns are left out of the bound view, so grid columns 0 to 4 are
                ' SongTitle, Artist, Album, Genre and Year, and the index-based sizing below
                ' depends on that order.
                oTable.Columns("Track").ColumnMapping = MappingType.Hidden
                oTable.Columns("Various").ColumnMapping = MappingType.Hidden
                DataGridView1.RowTemplate.Height = 16
                BindingSource1.DataSource = oTable
                DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                DataGridView1.Columns(1).MinimumWidth = 100
                DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Dim NextColumn As Integer
                Dim ColumnWidth As Integer
                ' Every column except Artist is sized once to its content and then fixed at that
                ' width. Artist keeps Fill with a 100-pixel floor and takes the remaining space.
                For NextColumn = 0 To DataGridView1.Columns.Count - 1
                    If NextColumn = 1 Then Continue For
                    ColumnWidth = DataGridView1.Columns(NextColumn).Width
                    DataGridView1.Columns(NextColumn).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridView1.Columns(NextColumn).Width = ColumnWidth
                Next
                ' The first song is selected only when rows exist, because Rows(0) does not exist
                ' on an empty result.
                If DataGridView1.RowCount > 0 Then
                    DataGridView1.Rows(0).Selected = True
                End If

            Case 3
                Dim oTempTable As New DataTable
                oAdapter.SelectCommand = oCommand

                oAdapter.Fill(oTempTable) ' Fill DataTable with matching records
                For Each Item As DataRow In oTempTable.Rows
                    Dim NewRecord As New UMPPlayList
                    ' Trailing null characters in the stored text are removed so that the names
                    ' compare and display cleanly.
                    NewRecord.Artist = Item.Item("Artist").ToString().TrimEnd(Chr(0))
                    NewRecord.Album = Item.Item("Album").ToString().TrimEnd(Chr(0))
                    NewRecord.SongTitle = Item.Item("SongTitle").ToString().TrimEnd(Chr(0))

                    lTempPlaylist.Add(NewRecord)
                Next Item

                oTempTable.Dispose()

            Case Else
                Dim oMusic As New DataTable

                oAdapter.SelectCommand = oCommand

                oAdapter.Fill(oMusic)
                ' Only mode 1 empties the queue first; other non-zero modes append after the songs
                ' already queued.
                If oPlayAll = 1 Then gNowPlaying.Clear()
                For Each Song As DataRow In oMusic.Rows
                    Dim NewRecord As New UMPPlayList
                    NewRecord.Artist = Song.Item("Artist").ToString().TrimEnd(Chr(0))
                    NewRecord.Album = Song.Item("Album").ToString().TrimEnd(Chr(0))
                    NewRecord.SongTitle = Song.Item("SongTitle").ToString().TrimEnd(Chr(0))
                    NewRecord.IsLoaded = False
                    gNowPlaying.Add(NewRecord)
                    ' When the first song enters an empty queue, btnPlay.Tag is set to 0, which
                    ' points the current-song index at it.
                    If gNowPlaying.Count = 1 Then
                        My.Forms.frmMain.btnPlay.Tag = 0
                    End If
                Next Song

                ' These three flags are set together, as in menuSongsPlayNow, to restart playback
                ' from the start of the new queue.
                If oPlayAll = 1 Then
                    gPlayFromStart = True
                    gPlayerChanged = True
                    gOKToPlay = True
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Shows gNowPlaying in the grid in queue order, so a grid row index equals the queue index
    ''' stored in btnPlay.Tag.
    ''' </summary>
    Private Sub ShowNowPlaying()

        Dim oData As DataRow
        Dim oCommand As New OleDb.OleDbCommand
        Dim oAdapter As New OleDb.OleDbDataAdapter
        ' NPtable keeps its columns between calls; Clear removes only the previous rows.
        NPtable.Clear()
        DataGridView1.DataSource = BindingSource1
        BindingSource1.DataSource = Nothing
        NPtable.Locale = System.Globalization.CultureInfo.InvariantCulture

        ' The columns are added on the first call. On later calls the first Add fails because the
        ' name already exists, and the empty Catch skips all three.
        Try
            Dim oTitleColumn As New DataColumn("SongTitle")
            oTitleColumn.DataType = System.Type.GetType("System.String")
            NPtable.Columns.Add(oTitleColumn)
            Dim oArtistColumn As New DataColumn("Artist")
            oArtistColumn.DataType = System.Type.GetType("System.String")
            NPtable.Columns.Add(oArtistColumn)
            Dim oAlbumColumn As New DataColumn("Album")
            oAlbumColumn.DataType = System.Type.GetType("System.String")
            NPtable.Columns.Add(oAlbumColumn)
        Catch ex As Exception
        End Try
        For Each i As UMPPlayList In gNowPlaying
            oData = NPtable.NewRow
            oData("SongTitle") = i.SongTitle
            oData("Artist") = i.Artist
            oData("Album") = i.Album
            NPtable.Rows.Add(oData)
        Next

        lContextMenu = menuNowPlaying
        lMenu = "menuNowPlaying"

        DataGridView1.ClearSelection()
        DataGridView1.RowTemplate.Height = 16
        BindingSource1.DataSource = NPtable
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridView1.Columns(1).MinimumWidth = 100
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' Sorting is turned off so that row positions cannot drift from queue positions, which
        ' both the selection below and the double-click handler rely on.
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Dim NextColumn As Integer
        Dim ColumnWidth As Integer
        For NextColumn = 0 To DataGridView1.Columns.Count - 1

            If NextColumn = 1 Then
                Continue For
            End If
            ColumnWidth = DataGridView1.Columns(NextColumn).Width
            DataGridView1.Columns(NextColumn).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(NextColumn).Width = ColumnWidth

        Next

        ' A Tag of -1 or less means no current song; otherwise the row for the current song is
        ' highlighted.
        If My.Forms.frmMain.btnPlay.Tag > -1 Then
            DataGridView1.ClearSelection()
            DataGridView1.Rows(CType(My.Forms.frmMain.btnPlay.Tag, Integer)).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a grid row on a root list opens the matching child node in the tree.
    ''' Double-clicking on the now-playing list makes the chosen row the current song. On Error
    ''' sends any failure to the end of the handler without a message.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.DoubleClick
        On Error GoTo errHandler
        If DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) > 0 Then
            If treeSelection.SelectedNode.Level = 0 Then
                Select Case treeSelection.SelectedNode.Tag
                    Case "A"
                        ' The child is found by the grid row's index, so it works only while the
                        ' grid's rows and the tree's child nodes are in the same order.
                        ' gArtistNode, gAlbumNode and gGenreNode hold the root positions.
                        treeSelection.SelectedNode = treeSelection.Nodes.Item(gArtistNode).Nodes(DataGridView1.SelectedRows(0).Index)
                        treeSelection.SelectedNode.Expand()
                    Case "B"
                        treeSelection.SelectedNode = treeSelection.Nodes.Item(gAlbumNode).Nodes(DataGridView1.SelectedRows(0).Index)
                        treeSelection.SelectedNode.Expand()
                    Case "G"
                        treeSelection.SelectedNode = treeSelection.Nodes.Item(gGenreNode).Nodes(DataGridView1.SelectedRows(0).Index)
                        treeSelection.SelectedNode.Expand()

                    Case "N"

                        ' Storing the row index as the current song and raising both flags tells
                        ' the player to switch to that song.
                        My.Forms.frmMain.btnPlay.Tag = DataGridView1.SelectedRows(0).Index
                        gPlayerChanged = True
                        gOKToPlay = True
                End Select
            End If
        End If
errHandler:
    End Sub

    ''' <summary>
    ''' Replaces the queue with the songs selected in the grid and starts playback from the first
    ''' one.
    ''' </summary>
    Private Sub menuSongsPlayNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuSongsPlayNow.Click

        ' CLEAR NOWPLAYING AND LOAD FROM SELECTION
        gNowPlaying.Clear()
        Dim i As Integer
        Dim lRow As DataGridViewRow

        ' The loop steps through SelectedRows from its last entry to its first, so songs are
        ' queued in the reverse order of that collection.
        For i = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1

            lRow = DataGridView1.SelectedRows(i)
            Dim NewRecord As New UMPPlayList
            ' DataBoundItem is the row's data view, indexed by column name, so the grid must be
            ' showing a song list that has these three columns.
            NewRecord.Artist = lRow.DataBoundItem("Artist").ToString().TrimEnd(Chr(0))
            NewRecord.Album = lRow.DataBoundItem("Album").ToString().TrimEnd(Chr(0))
            NewRecord.SongTitle = lRow.DataBoundItem("SongTitle").ToString().TrimEnd(Chr(0))
            NewRecord.IsLoaded = False
            gNowPlaying.Add(NewRecord)
        Next

        ' Emptying lCurrentPlaylist marks the new queue as not loaded from a saved playlist.
        lCurrentPlaylist = ""

        gPlayFromStart = True
        gPlayerChanged = True
        gOKToPlay = True

    End Sub

End Class
