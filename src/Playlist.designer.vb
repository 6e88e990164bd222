Imports System.Windows.Forms
Partial Class Playlist
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Playlist))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.treeSelection = New System.Windows.Forms.TreeView
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lblNoEntries = New System.Windows.Forms.Label
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.btnUpdate = New System.Windows.Forms.PictureBox
        Me.gbFilters = New System.Windows.Forms.GroupBox
        Me.lblAge = New System.Windows.Forms.Label
        Me.cboAge = New System.Windows.Forms.ComboBox
        Me.btnEditFavorites = New System.Windows.Forms.PictureBox
        Me.btnEditFilters = New System.Windows.Forms.PictureBox
        Me.chkFiltersActive = New System.Windows.Forms.CheckBox
        Me.chkFavorites = New System.Windows.Forms.CheckBox
        Me.gbSearch = New System.Windows.Forms.GroupBox
        Me.btnSearch = New System.Windows.Forms.PictureBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.cboSearch = New System.Windows.Forms.ComboBox
        Me.imgIcons22 = New System.Windows.Forms.ImageList(Me.components)
        Me.menuArtist = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuArtistPlayAllNow = New System.Windows.Forms.ToolStripMenuItem
        Me.menuArtistAddToNowPlaying = New System.Windows.Forms.ToolStripMenuItem
        Me.menuArtistAddToPlaylist = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuArtistAddToFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.menuArtistAddToFiltered = New System.Windows.Forms.ToolStripMenuItem
        Me.menuAlbum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuAlbumPlayAllNow = New System.Windows.Forms.ToolStripMenuItem
        Me.menuAlbumAddToNowPlaying = New System.Windows.Forms.ToolStripMenuItem
        Me.menuAlbumAddToPlaylist = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.menuAlbumAddToFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.menuAlbumAddToFiltered = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGenre = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuGenrePlayAllNow = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGenreAddToNowPlaying = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGenreAddToPlaylist = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGenreAddToFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGenreAddToFiltered = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSongs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuSongsPlayNow = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSongsPlaySample = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSongsAddToNowPlaying = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSongsAddToPlaylist = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSongsInformation = New System.Windows.Forms.ToolStripMenuItem
        Me.timEnableUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.menuNowPlaying = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuNowPlayingPlayNow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.menuNowPlayingMoveUp = New System.Windows.Forms.ToolStripMenuItem
        Me.menuNowPlayingMoveDown = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.menuNowPlayingShuffle = New System.Windows.Forms.ToolStripMenuItem
        Me.menuNowPlayingRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.menuNowPlayingClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.menuNowPlayingSave = New System.Windows.Forms.ToolStripMenuItem
        Me.menuNowPlayingSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.menuNowPlayingMoreInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.menuPlaylist = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuPlaylistLoadPlaylist = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuPlaylistRename = New System.Windows.Forms.ToolStripMenuItem
        Me.menuPlaylistRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.timRefresh = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.btnUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFilters.SuspendLayout()
        CType(Me.btnEditFavorites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnEditFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSearch.SuspendLayout()
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuArtist.SuspendLayout()
        Me.menuAlbum.SuspendLayout()
        Me.menuGenre.SuspendLayout()
        Me.menuSongs.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuNowPlaying.SuspendLayout()
        Me.menuPlaylist.SuspendLayout()
        Me.SuspendLayout()
        '
        'treeSelection
        '
        Me.treeSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.treeSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeSelection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.treeSelection.HideSelection = False
        Me.treeSelection.ImageIndex = 0
        Me.treeSelection.ImageList = Me.imgList
        Me.treeSelection.LineColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.treeSelection.Location = New System.Drawing.Point(0, 0)
        Me.treeSelection.Name = "treeSelection"
        Me.treeSelection.SelectedImageIndex = 0
        Me.treeSelection.Size = New System.Drawing.Size(226, 371)
        Me.treeSelection.TabIndex = 0
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "Artist")
        Me.imgList.Images.SetKeyName(1, "Album")
        Me.imgList.Images.SetKeyName(2, "Genre")
        Me.imgList.Images.SetKeyName(3, "Playlist")
        Me.imgList.Images.SetKeyName(4, "NowPlaying")
        Me.imgList.Images.SetKeyName(5, "EditFilters")
        Me.imgList.Images.SetKeyName(6, "EditFavorites")
        Me.imgList.Images.SetKeyName(7, "Search")
        Me.imgList.Images.SetKeyName(8, "Find")
        Me.imgList.Images.SetKeyName(9, "Search2")
        Me.imgList.Images.SetKeyName(10, "Search3")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(201, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(455, 371)
        Me.DataGridView1.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.treeSelection)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblNoEntries)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(682, 371)
        Me.SplitContainer1.SplitterDistance = 226
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 2
        '
        'lblNoEntries
        '
        Me.lblNoEntries.AutoSize = True
        Me.lblNoEntries.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lblNoEntries.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoEntries.Location = New System.Drawing.Point(127, 39)
        Me.lblNoEntries.Name = "lblNoEntries"
        Me.lblNoEntries.Size = New System.Drawing.Size(190, 13)
        Me.lblNoEntries.TabIndex = 2
        Me.lblNoEntries.Text = "There Are No Entries To Display"
        Me.lblNoEntries.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnUpdate)
        Me.SplitContainer2.Panel1.Controls.Add(Me.gbFilters)
        Me.SplitContainer2.Panel1.Controls.Add(Me.gbSearch)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer2.Size = New System.Drawing.Size(682, 427)
        Me.SplitContainer2.SplitterDistance = 52
        Me.SplitContainer2.TabIndex = 3
        '
        'btnUpdate
        '
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdate.Image = My.Resources.Resources.refreshDis
        Me.btnUpdate.Location = New System.Drawing.Point(630, 12)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(32, 32)
        Me.btnUpdate.TabIndex = 10
        Me.btnUpdate.TabStop = False
        '
        'gbFilters
        '
        Me.gbFilters.Controls.Add(Me.lblAge)
        Me.gbFilters.Controls.Add(Me.cboAge)
        Me.gbFilters.Controls.Add(Me.btnEditFavorites)
        Me.gbFilters.Controls.Add(Me.btnEditFilters)
        Me.gbFilters.Controls.Add(Me.chkFiltersActive)
        Me.gbFilters.Controls.Add(Me.chkFavorites)
        Me.gbFilters.Location = New System.Drawing.Point(266, 3)
        Me.gbFilters.Name = "gbFilters"
        Me.gbFilters.Size = New System.Drawing.Size(358, 48)
        Me.gbFilters.TabIndex = 5
        Me.gbFilters.TabStop = False
        Me.gbFilters.Text = "Filters"
        '
        'lblAge
        '
        Me.lblAge.AutoSize = True
        Me.lblAge.Location = New System.Drawing.Point(326, 2)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(26, 13)
        Me.lblAge.TabIndex = 10
        Me.lblAge.Text = "Age"
        '
        'cboAge
        '
        Me.cboAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAge.FormattingEnabled = True
        Me.cboAge.Items.AddRange(New Object() {"All", "1 Day", "5 Days", "10 Days", "30 Days", "60 Days", "90 Days"})
        Me.cboAge.Location = New System.Drawing.Point(296, 18)
        Me.cboAge.Name = "cboAge"
        Me.cboAge.Size = New System.Drawing.Size(56, 21)
        Me.cboAge.TabIndex = 8
        '
        'btnEditFavorites
        '
        Me.btnEditFavorites.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEditFavorites.Image = My.Resources.Resources.favorite
        Me.btnEditFavorites.Location = New System.Drawing.Point(133, 15)
        Me.btnEditFavorites.Name = "btnEditFavorites"
        Me.btnEditFavorites.Size = New System.Drawing.Size(24, 24)
        Me.btnEditFavorites.TabIndex = 9
        Me.btnEditFavorites.TabStop = False
        '
        'btnEditFilters
        '
        Me.btnEditFilters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEditFilters.Image = My.Resources.Resources.filter
        Me.btnEditFilters.Location = New System.Drawing.Point(4, 14)
        Me.btnEditFilters.Name = "btnEditFilters"
        Me.btnEditFilters.Size = New System.Drawing.Size(24, 24)
        Me.btnEditFilters.TabIndex = 8
        Me.btnEditFilters.TabStop = False
        '
        'chkFiltersActive
        '
        Me.chkFiltersActive.AutoSize = True
        Me.chkFiltersActive.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkFiltersActive.Location = New System.Drawing.Point(34, 19)
        Me.chkFiltersActive.Name = "chkFiltersActive"
        Me.chkFiltersActive.Size = New System.Drawing.Size(93, 17)
        Me.chkFiltersActive.TabIndex = 1
        Me.chkFiltersActive.Text = "Activate Filters"
        Me.chkFiltersActive.UseVisualStyleBackColor = True
        '
        'chkFavorites
        '
        Me.chkFavorites.AutoSize = True
        Me.chkFavorites.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkFavorites.Location = New System.Drawing.Point(163, 19)
        Me.chkFavorites.Name = "chkFavorites"
        Me.chkFavorites.Size = New System.Drawing.Size(121, 17)
        Me.chkFavorites.TabIndex = 0
        Me.chkFavorites.Text = "Show Only Favorites"
        Me.chkFavorites.UseVisualStyleBackColor = True
        '
        'gbSearch
        '
        Me.gbSearch.Controls.Add(Me.btnSearch)
        Me.gbSearch.Controls.Add(Me.txtSearch)
        Me.gbSearch.Controls.Add(Me.cboSearch)
        Me.gbSearch.Location = New System.Drawing.Point(3, 3)
        Me.gbSearch.Name = "gbSearch"
        Me.gbSearch.Size = New System.Drawing.Size(256, 48)
        Me.gbSearch.TabIndex = 4
        Me.gbSearch.TabStop = False
        Me.gbSearch.Text = "Search"
        '
        'btnSearch
        '
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.Image = My.Resources.Resources.find
        Me.btnSearch.Location = New System.Drawing.Point(223, 15)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(22, 22)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.TabStop = False
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.Location = New System.Drawing.Point(71, 17)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(146, 20)
        Me.txtSearch.TabIndex = 6
        '
        'cboSearch
        '
        Me.cboSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearch.FormattingEnabled = True
        Me.cboSearch.Items.AddRange(New Object() {"Any", "Artist", "Album", "Song"})
        Me.cboSearch.Location = New System.Drawing.Point(9, 17)
        Me.cboSearch.Name = "cboSearch"
        Me.cboSearch.Size = New System.Drawing.Size(56, 21)
        Me.cboSearch.TabIndex = 4
        '
        'imgIcons22
        '
        Me.imgIcons22.ImageStream = CType(resources.GetObject("imgIcons22.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons22.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcons22.Images.SetKeyName(0, "001_37.png")
        '
        'menuArtist
        '
        Me.menuArtist.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuArtistPlayAllNow, Me.menuArtistAddToNowPlaying, Me.menuArtistAddToPlaylist, Me.ToolStripSeparator1, Me.menuArtistAddToFavorites, Me.menuArtistAddToFiltered})
        Me.menuArtist.Name = "menuStripGrid"
        Me.menuArtist.Size = New System.Drawing.Size(211, 120)
        '
        'menuArtistPlayAllNow
        '
        Me.menuArtistPlayAllNow.Name = "menuArtistPlayAllNow"
        Me.menuArtistPlayAllNow.Size = New System.Drawing.Size(210, 22)
        Me.menuArtistPlayAllNow.Text = "Play All Now"
        Me.menuArtistPlayAllNow.ToolTipText = "Start playing songs from this artists now."
        '
        'menuArtistAddToNowPlaying
        '
        Me.menuArtistAddToNowPlaying.Name = "menuArtistAddToNowPlaying"
        Me.menuArtistAddToNowPlaying.Size = New System.Drawing.Size(210, 22)
        Me.menuArtistAddToNowPlaying.Text = "Add To Now Playing List"
        Me.menuArtistAddToNowPlaying.ToolTipText = "Add songs from this artist to the end of the Now Playing list."
        '
        'menuArtistAddToPlaylist
        '
        Me.menuArtistAddToPlaylist.Name = "menuArtistAddToPlaylist"
        Me.menuArtistAddToPlaylist.Size = New System.Drawing.Size(210, 22)
        Me.menuArtistAddToPlaylist.Text = "Add To Playlist"
        Me.menuArtistAddToPlaylist.ToolTipText = "Save the songs from this artist to a playlist."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(207, 6)
        '
        'menuArtistAddToFavorites
        '
        Me.menuArtistAddToFavorites.Name = "menuArtistAddToFavorites"
        Me.menuArtistAddToFavorites.Size = New System.Drawing.Size(210, 22)
        Me.menuArtistAddToFavorites.Text = "Add To Favorite Artist List"
        Me.menuArtistAddToFavorites.ToolTipText = "Add this artist to your favorite artist list."
        '
        'menuArtistAddToFiltered
        '
        Me.menuArtistAddToFiltered.Name = "menuArtistAddToFiltered"
        Me.menuArtistAddToFiltered.Size = New System.Drawing.Size(210, 22)
        Me.menuArtistAddToFiltered.Text = "Filter This Artist"
        Me.menuArtistAddToFiltered.ToolTipText = "Put artist on filtered list. These artists will not be shown unless they are unfi" & _
            "ltered later."
        '
        'menuAlbum
        '
        Me.menuAlbum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuAlbumPlayAllNow, Me.menuAlbumAddToNowPlaying, Me.menuAlbumAddToPlaylist, Me.ToolStripSeparator2, Me.menuAlbumAddToFavorites, Me.menuAlbumAddToFiltered})
        Me.menuAlbum.Name = "ContextMenuStrip1"
        Me.menuAlbum.Size = New System.Drawing.Size(214, 120)
        '
        'menuAlbumPlayAllNow
        '
        Me.menuAlbumPlayAllNow.Name = "menuAlbumPlayAllNow"
        Me.menuAlbumPlayAllNow.Size = New System.Drawing.Size(213, 22)
        Me.menuAlbumPlayAllNow.Text = "Play All Now"
        '
        'menuAlbumAddToNowPlaying
        '
        Me.menuAlbumAddToNowPlaying.Name = "menuAlbumAddToNowPlaying"
        Me.menuAlbumAddToNowPlaying.Size = New System.Drawing.Size(213, 22)
        Me.menuAlbumAddToNowPlaying.Text = "Add To Now Playing List"
        '
        'menuAlbumAddToPlaylist
        '
        Me.menuAlbumAddToPlaylist.Name = "menuAlbumAddToPlaylist"
        Me.menuAlbumAddToPlaylist.Size = New System.Drawing.Size(213, 22)
        Me.menuAlbumAddToPlaylist.Text = "Add To Playlist"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(210, 6)
        '
        'menuAlbumAddToFavorites
        '
        Me.menuAlbumAddToFavorites.Name = "menuAlbumAddToFavorites"
        Me.menuAlbumAddToFavorites.Size = New System.Drawing.Size(213, 22)
        Me.menuAlbumAddToFavorites.Text = "Add To Favorite Album List"
        '
        'menuAlbumAddToFiltered
        '
        Me.menuAlbumAddToFiltered.Name = "menuAlbumAddToFiltered"
        Me.menuAlbumAddToFiltered.Size = New System.Drawing.Size(213, 22)
        Me.menuAlbumAddToFiltered.Text = "Filter This Album"
        '
        'menuGenre
        '
        Me.menuGenre.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGenrePlayAllNow, Me.menuGenreAddToNowPlaying, Me.menuGenreAddToPlaylist, Me.ToolStripSeparator3, Me.menuGenreAddToFavorites, Me.menuGenreAddToFiltered})
        Me.menuGenre.Name = "menuGenre"
        Me.menuGenre.Size = New System.Drawing.Size(214, 120)
        '
        'menuGenrePlayAllNow
        '
        Me.menuGenrePlayAllNow.Name = "menuGenrePlayAllNow"
        Me.menuGenrePlayAllNow.Size = New System.Drawing.Size(213, 22)
        Me.menuGenrePlayAllNow.Text = "Play All Now"
        '
        'menuGenreAddToNowPlaying
        '
        Me.menuGenreAddToNowPlaying.Name = "menuGenreAddToNowPlaying"
        Me.menuGenreAddToNowPlaying.Size = New System.Drawing.Size(213, 22)
        Me.menuGenreAddToNowPlaying.Text = "Add To Now Playing List"
        '
        'menuGenreAddToPlaylist
        '
        Me.menuGenreAddToPlaylist.Name = "menuGenreAddToPlaylist"
        Me.menuGenreAddToPlaylist.Size = New System.Drawing.Size(213, 22)
        Me.menuGenreAddToPlaylist.Text = "Add To Playlist"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        'menuGenreAddToFavorites
        '
        Me.menuGenreAddToFavorites.Name = "menuGenreAddToFavorites"
        Me.menuGenreAddToFavorites.Size = New System.Drawing.Size(213, 22)
        Me.menuGenreAddToFavorites.Text = "Add To Favorite Genre List"
        '
        'menuGenreAddToFiltered
        '
        Me.menuGenreAddToFiltered.Name = "menuGenreAddToFiltered"
        Me.menuGenreAddToFiltered.Size = New System.Drawing.Size(213, 22)
        Me.menuGenreAddToFiltered.Text = "Filter This Genre"
        '
        'menuSongs
        '
        Me.menuSongs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSongsPlayNow, Me.menuSongsPlaySample, Me.menuSongsAddToNowPlaying, Me.menuSongsAddToPlaylist, Me.ToolStripSeparator5, Me.mnuSongsInformation})
        Me.menuSongs.Name = "menuSongs"
        Me.menuSongs.Size = New System.Drawing.Size(200, 120)
        '
        'menuSongsPlayNow
        '
        Me.menuSongsPlayNow.Name = "menuSongsPlayNow"
        Me.menuSongsPlayNow.Size = New System.Drawing.Size(199, 22)
        Me.menuSongsPlayNow.Text = "Play Now"
        '
        'menuSongsPlaySample
        '
        Me.menuSongsPlaySample.Name = "menuSongsPlaySample"
        Me.menuSongsPlaySample.Size = New System.Drawing.Size(199, 22)
        Me.menuSongsPlaySample.Text = "Play Short Sample"
        Me.menuSongsPlaySample.Visible = False
        '
        'menuSongsAddToNowPlaying
        '
        Me.menuSongsAddToNowPlaying.Name = "menuSongsAddToNowPlaying"
        Me.menuSongsAddToNowPlaying.Size = New System.Drawing.Size(199, 22)
        Me.menuSongsAddToNowPlaying.Text = "Add To Now Playing List"
        '
        'menuSongsAddToPlaylist
        '
        Me.menuSongsAddToPlaylist.Name = "menuSongsAddToPlaylist"
        Me.menuSongsAddToPlaylist.Size = New System.Drawing.Size(199, 22)
        Me.menuSongsAddToPlaylist.Text = "Add To Playlist"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(196, 6)
        '
        'mnuSongsInformation
        '
        Me.mnuSongsInformation.Name = "mnuSongsInformation"
        Me.mnuSongsInformation.Size = New System.Drawing.Size(199, 22)
        Me.mnuSongsInformation.Text = "More Information ..."
        '
        'timEnableUpdate
        '
        Me.timEnableUpdate.Enabled = True
        '
        'menuNowPlaying
        '
        Me.menuNowPlaying.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNowPlayingPlayNow, Me.ToolStripSeparator6, Me.menuNowPlayingMoveUp, Me.menuNowPlayingMoveDown, Me.ToolStripSeparator9, Me.menuNowPlayingShuffle, Me.menuNowPlayingRemove, Me.menuNowPlayingClear, Me.ToolStripSeparator7, Me.menuNowPlayingSave, Me.menuNowPlayingSaveAs, Me.ToolStripSeparator8, Me.menuNowPlayingMoreInfo})
        Me.menuNowPlaying.Name = "menuNowPlaying"
        Me.menuNowPlaying.Size = New System.Drawing.Size(209, 226)
        '
        'menuNowPlayingPlayNow
        '
        Me.menuNowPlayingPlayNow.Name = "menuNowPlayingPlayNow"
        Me.menuNowPlayingPlayNow.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingPlayNow.Text = "Play Now"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(205, 6)
        '
        'menuNowPlayingMoveUp
        '
        Me.menuNowPlayingMoveUp.Name = "menuNowPlayingMoveUp"
        Me.menuNowPlayingMoveUp.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingMoveUp.Text = "Move Up"
        '
        'menuNowPlayingMoveDown
        '
        Me.menuNowPlayingMoveDown.Name = "menuNowPlayingMoveDown"
        Me.menuNowPlayingMoveDown.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingMoveDown.Text = "Move Down"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(205, 6)
        '
        'menuNowPlayingShuffle
        '
        Me.menuNowPlayingShuffle.Name = "menuNowPlayingShuffle"
        Me.menuNowPlayingShuffle.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingShuffle.Text = "Shuffle"
        Me.menuNowPlayingShuffle.Visible = False
        '
        'menuNowPlayingRemove
        '
        Me.menuNowPlayingRemove.Name = "menuNowPlayingRemove"
        Me.menuNowPlayingRemove.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingRemove.Text = "Remove Selected Song(s)"
        '
        'menuNowPlayingClear
        '
        Me.menuNowPlayingClear.Name = "menuNowPlayingClear"
        Me.menuNowPlayingClear.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingClear.Text = "Remove All Songs"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(205, 6)
        '
        'menuNowPlayingSave
        '
        Me.menuNowPlayingSave.Name = "menuNowPlayingSave"
        Me.menuNowPlayingSave.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingSave.Text = "Save Playlist"
        '
        'menuNowPlayingSaveAs
        '
        Me.menuNowPlayingSaveAs.Name = "menuNowPlayingSaveAs"
        Me.menuNowPlayingSaveAs.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingSaveAs.Text = "Save Playlist As ..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(205, 6)
        '
        'menuNowPlayingMoreInfo
        '
        Me.menuNowPlayingMoreInfo.Name = "menuNowPlayingMoreInfo"
        Me.menuNowPlayingMoreInfo.Size = New System.Drawing.Size(208, 22)
        Me.menuNowPlayingMoreInfo.Text = "More Information"
        '
        'menuPlaylist
        '
        Me.menuPlaylist.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPlaylistLoadPlaylist, Me.ToolStripSeparator4, Me.menuPlaylistRename, Me.menuPlaylistRemove})
        Me.menuPlaylist.Name = "menuPlaylist"
        Me.menuPlaylist.Size = New System.Drawing.Size(161, 98)
        '
        'menuPlaylistLoadPlaylist
        '
        Me.menuPlaylistLoadPlaylist.Name = "menuPlaylistLoadPlaylist"
        Me.menuPlaylistLoadPlaylist.Size = New System.Drawing.Size(160, 22)
        Me.menuPlaylistLoadPlaylist.Text = "Load Playlist"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(157, 6)
        '
        'menuPlaylistRename
        '
        Me.menuPlaylistRename.Name = "menuPlaylistRename"
        Me.menuPlaylistRename.Size = New System.Drawing.Size(160, 22)
        Me.menuPlaylistRename.Text = "Rename Playlist"
        '
        'menuPlaylistRemove
        '
        Me.menuPlaylistRemove.Name = "menuPlaylistRemove"
        Me.menuPlaylistRemove.Size = New System.Drawing.Size(160, 22)
        Me.menuPlaylistRemove.Text = "Delete Playlist"
        '
        'timRefresh
        '
        Me.timRefresh.Interval = 5000
        '
        'Playlist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 427)
        Me.Controls.Add(Me.SplitContainer2)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(690, 460)
        Me.Name = "Playlist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Library / Playlists"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.btnUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFilters.ResumeLayout(False)
        Me.gbFilters.PerformLayout()
        CType(Me.btnEditFavorites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnEditFilters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSearch.ResumeLayout(False)
        Me.gbSearch.PerformLayout()
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuArtist.ResumeLayout(False)
        Me.menuAlbum.ResumeLayout(False)
        Me.menuGenre.ResumeLayout(False)
        Me.menuSongs.ResumeLayout(False)
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuNowPlaying.ResumeLayout(False)
        Me.menuPlaylist.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
