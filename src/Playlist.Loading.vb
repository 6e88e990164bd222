' Sets up the playlist window when it loads and keeps it alive when the user closes it. Load
' restores the saved position and size or centres the window, and applies the saved checkbox
' states. It then builds the selection tree from the database and fills three lookup tables over
' the shared connection cnConn. lLoading stays True for the whole of that work. Selecting a tree
' node hands control to TreeAfterSelect, and a new data source on BindingSource1 rebinds the grid.
Imports System.Data.OleDb
Imports System.Drawing
Partial Public Class Playlist
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Closing is cancelled and the window hidden, so the instance keeps its tree and tables. The
    ''' main form is restored from minimized and focused only when CanFocus is True.
    ''' </summary>
    Private Sub Playlist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '// Just hide the Form - don't allow close - on close put focus back to Base Form.
        e.Cancel = True
        Me.Hide()
        If frmMain.CanFocus = True Then
            If frmMain.WindowState = FormWindowState.Minimized Then
                frmMain.WindowState = FormWindowState.Normal
            End If
            frmMain.Focus()
        End If
    End Sub
    Private Sub Playlist_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lLoading = True
        ' Both saved coordinates must be zero or more. Otherwise the designer size is kept and the
        ' window is centred. Saved width and height are applied only together with a saved
        ' position.
        If gPrefs.PlayX > -1 And gPrefs.PlayY > -1 Then
            Me.Location = New Point(gPrefs.PlayX, gPrefs.PlayY)
            Me.Height = gPrefs.PlayH
            Me.Width = gPrefs.PlayW
        Else
            ' The / gives a Double that VB converts to Integer with banker's rounding. For
            ' example, a 1366 pixel screen and an 801 pixel form give 565 / 2 = 282.5, which
            ' becomes 282.
            Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2, (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
        End If
        ' Maximizing comes after position and size are set, so those stay as the bounds the window
        ' returns to when restored.
        If gPrefs.PlayMax = True Then Me.WindowState = FormWindowState.Maximized

        lFilterDate = "20090101"                '// if the facts change, we can alter the date we use here to 'date a filter was applied'
        If gPrefs.Favs = True Then Me.chkFavorites.Checked = True
        If gPrefs.Filter = True Then Me.chkFiltersActive.Checked = True
        '// Load Tree
        LoadTree()
        LoadSearchTables()
        cboSearch.SelectedItem = "Any"
        cboAge.SelectedItem = "All"
        toolTip.UseFading = True
        toolTip.UseAnimation = True
        ' Both delays are in milliseconds, so a tip appears after 3 seconds and stays for 10.
        ' toolTip2 keeps its default delays.
        toolTip.InitialDelay = 3000
        toolTip.AutoPopDelay = 10000
        toolTip2.UseFading = True
        toolTip2.SetToolTip(btnEditFavorites, "Edit Your Favorites")
        toolTip2.SetToolTip(btnEditFilters, "Edit Your Filters")
        toolTip2.SetToolTip(btnSearch, "Search")
        lLoading = False
    End Sub
#End Region

#Region "Search"
    ''' <summary>
    ''' Fills lTableArtist, lTableAlbum and lTableSong, one column each, reusing a single command
    ''' and adapter whose text is replaced before each Fill. Fill adds rows to whatever the tables
    ''' already hold, so a second call without clearing them repeats every value. The connection is
    ''' opened if closed and left open.
    ''' </summary>
    Private Sub LoadSearchTables()
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim sql As String
        Dim newDT As New DataTable

        sql = ""

        ' GROUP BY gives one row per distinct value.
        sql = "SELECT [Headers].[Artist] FROM [Headers] GROUP BY [Headers].[Artist]"
        If cnConn.State = ConnectionState.Closed Then cnConn.Open()
        With cmd
            .Parameters.Clear()
            .CommandText = sql
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With
        da.SelectCommand = cmd
        da.Fill(lTableArtist)

        sql = "SELECT [Headers].[Album] FROM [Headers] GROUP BY [Headers].[Album]"
        With cmd
            .Parameters.Clear()
            .CommandText = sql
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With
        da.SelectCommand = cmd
        da.Fill(lTableAlbum)

        sql = "SELECT [Headers].[SongTitle] FROM [Headers] GROUP BY [Headers].[SongTitle]"
        With cmd
            .Parameters.Clear()
            .CommandText = sql
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With
        da.SelectCommand = cmd
        da.Fill(lTableSong)
        da.Dispose()
        cmd.Dispose()
    End Sub
#End Region
#Region "TREE VIEW and Related"
    ''' <summary>
    ''' The roots are added in the order Artist, Genre, Playlists, Now Playing, Search. They are
    ''' then reached through gArtistNode, gGenreNode, gPlaylistNode, gNowPlayingNode and
    ''' gSearchNode, so those indices must match this order.
    ''' </summary>
    Private Sub LoadTree()
        '// Connect to the Database and populate the tree
        Dim dtList As New DataTable
        Dim dr As DataRow
        Dim temp As String
        Dim parentNodeNo, nodeNo As Integer
        temp = ""
        parentNodeNo = -1
        nodeNo = -1
        '// a) Artist Node
        Me.Cursor = Cursors.WaitCursor
        With treeSelection
            .BeginUpdate()
            .Nodes.Add("Artist", "Artist", "Artist").Tag = "A"
            GetTreeListData(dtList, "Artist")
            ' Rows must arrive grouped by artist. A new artist node is made only when Artist
            ' differs from the previous row, and nodeNo then restarts. For example, rows (A,X),
            ' (A,Y), (B,Z) put X and Y at 0 and 1 under artist 0, and Z at 0 under artist 1.
            ' Ungrouped rows would repeat an artist.
            For Each dr In dtList.Rows
                If temp <> dr.Item("Artist") Then
                    parentNodeNo += 1
                    .Nodes(gArtistNode).Nodes.Add(dr.Item("Artist").ToString).Tag = "A"
                    .Nodes(gArtistNode).Nodes(parentNodeNo).ImageKey = "Artist"
                    .Nodes(gArtistNode).Nodes(parentNodeNo).SelectedImageKey = "Artist"
                    nodeNo = -1
                End If
                nodeNo += 1
                ' Albums whose Various flag is True get the tag "AV" instead of "A".
                If dr.Item("Various") = True Then
                    .Nodes(gArtistNode).Nodes(parentNodeNo).Nodes.Add(dr.Item("Album").ToString).Tag = "AV"
                Else
                    .Nodes(gArtistNode).Nodes(parentNodeNo).Nodes.Add(dr.Item("Album").ToString).Tag = "A"
                End If
                .Nodes(gArtistNode).Nodes(parentNodeNo).Nodes(nodeNo).ImageKey = "Album"
                .Nodes(gArtistNode).Nodes(parentNodeNo).Nodes(nodeNo).SelectedImageKey = "Album"
                temp = dr.Item("Artist")
            Next
        End With
        ' This is the zero-based index of the last artist: one less than the artist count, or -1
        ' when there are none.
        lArtistCount = parentNodeNo

        '// b) Genre Node
        With treeSelection
            .Nodes.Add("Genre", "Genre", "Genre").Tag = "G"
            .Nodes(gGenreNode).SelectedImageKey = "Genre"
            GetTreeListData(dtList, "Genre")
            nodeNo = -1
            For Each dr In dtList.Rows
                nodeNo += 1
                .Nodes(gGenreNode).Nodes.Add(dr.Item("Genre").ToString).Tag = "G"
                .Nodes(gGenreNode).Nodes(nodeNo).ImageKey = "Genre"
                .Nodes(gGenreNode).Nodes(nodeNo).SelectedImageKey = "Genre"
            Next
        End With

        '// c) Playlists Node
        With treeSelection
            .Nodes.Add("Playlist", "Playlists", "Playlist").Tag = "P"
            .Nodes(gPlaylistNode).SelectedImageKey = "Playlist"

            '// NOW Playing Node
            .Nodes.Add("NowPlaying", "Now Playing", "NowPlaying").Tag = "N"
            .Nodes(gNowPlayingNode).SelectedImageKey = "NowPlaying"

            '// Search Node
            .Nodes.Add("Search", "Search Results", "Search").Tag = "S"
            .Nodes(gSearchNode).SelectedImageKey = "Search"
            ' EndUpdate comes before the selection. Setting SelectedNode raises AfterSelect, so
            ' TreeAfterSelect runs for Playlists while lLoading is still True.
            .EndUpdate()
            .SelectedNode = .Nodes(gPlaylistNode)
        End With
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "ToolStrip Main"
#End Region

    Private Sub treeSelection_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles treeSelection.AfterSelect
        TreeAfterSelect()
    End Sub

    ' Mono's grid makes its columns and rows only when its DataSource is set, not when the binding
    ' source it already shows gets a new table, so it is bound again each time. Mono draws no text
    ' in the 16 pixel rows set for Windows, so they are made a pixel taller.
    Private Sub BindingSource1_DataSourceChanged(sender As Object, e As System.EventArgs) Handles BindingSource1.DataSourceChanged
        DataGridView1.RowTemplate.Height = 17
        DataGridView1.DataSource = Nothing
        DataGridView1.DataSource = BindingSource1
    End Sub
End Class
