<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditFilters
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabArtist = New System.Windows.Forms.TabPage
        Me.lstArtist = New System.Windows.Forms.ListBox
        Me.mnuRemoveArtist = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemoveArtistItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tabAlbums = New System.Windows.Forms.TabPage
        Me.lstAlbums = New System.Windows.Forms.ListBox
        Me.mnuRemoveAlbum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemoveAlbumItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tabGenre = New System.Windows.Forms.TabPage
        Me.lstGenre = New System.Windows.Forms.ListBox
        Me.mnuRemoveGenre = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemoveGenreItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnClearAll = New System.Windows.Forms.Button
        Me.btnEditFilters = New System.Windows.Forms.PictureBox
        Me.TabControl1.SuspendLayout()
        Me.tabArtist.SuspendLayout()
        Me.mnuRemoveArtist.SuspendLayout()
        Me.tabAlbums.SuspendLayout()
        Me.mnuRemoveAlbum.SuspendLayout()
        Me.tabGenre.SuspendLayout()
        Me.mnuRemoveGenre.SuspendLayout()
        CType(Me.btnEditFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabArtist)
        Me.TabControl1.Controls.Add(Me.tabAlbums)
        Me.TabControl1.Controls.Add(Me.tabGenre)
        Me.TabControl1.Location = New System.Drawing.Point(-1, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(293, 214)
        Me.TabControl1.TabIndex = 0
        '
        'tabArtist
        '
        Me.tabArtist.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.tabArtist.Controls.Add(Me.lstArtist)
        Me.tabArtist.Location = New System.Drawing.Point(4, 22)
        Me.tabArtist.Name = "tabArtist"
        Me.tabArtist.Padding = New System.Windows.Forms.Padding(3)
        Me.tabArtist.Size = New System.Drawing.Size(285, 188)
        Me.tabArtist.TabIndex = 0
        Me.tabArtist.Text = "Artist"
        '
        'lstArtist
        '
        Me.lstArtist.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lstArtist.ContextMenuStrip = Me.mnuRemoveArtist
        Me.lstArtist.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstArtist.FormattingEnabled = True
        Me.lstArtist.Location = New System.Drawing.Point(0, 0)
        Me.lstArtist.Name = "lstArtist"
        Me.lstArtist.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstArtist.Size = New System.Drawing.Size(285, 186)
        Me.lstArtist.TabIndex = 0
        '
        'mnuRemoveArtist
        '
        Me.mnuRemoveArtist.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemoveArtistItem})
        Me.mnuRemoveArtist.Name = "mnuRemoveArtist"
        Me.mnuRemoveArtist.Size = New System.Drawing.Size(150, 26)
        '
        'mnuRemoveArtistItem
        '
        Me.mnuRemoveArtistItem.Name = "mnuRemoveArtistItem"
        Me.mnuRemoveArtistItem.Size = New System.Drawing.Size(149, 22)
        Me.mnuRemoveArtistItem.Text = "Remove Item"
        Me.mnuRemoveArtistItem.ToolTipText = "Remove Artist From List"
        '
        'tabAlbums
        '
        Me.tabAlbums.Controls.Add(Me.lstAlbums)
        Me.tabAlbums.Location = New System.Drawing.Point(4, 22)
        Me.tabAlbums.Name = "tabAlbums"
        Me.tabAlbums.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAlbums.Size = New System.Drawing.Size(285, 188)
        Me.tabAlbums.TabIndex = 1
        Me.tabAlbums.Text = "Albums"
        Me.tabAlbums.UseVisualStyleBackColor = True
        '
        'lstAlbums
        '
        Me.lstAlbums.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lstAlbums.ContextMenuStrip = Me.mnuRemoveAlbum
        Me.lstAlbums.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstAlbums.FormattingEnabled = True
        Me.lstAlbums.Location = New System.Drawing.Point(0, 0)
        Me.lstAlbums.Name = "lstAlbums"
        Me.lstAlbums.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAlbums.Size = New System.Drawing.Size(285, 186)
        Me.lstAlbums.TabIndex = 1
        '
        'mnuRemoveAlbum
        '
        Me.mnuRemoveAlbum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemoveAlbumItem})
        Me.mnuRemoveAlbum.Name = "mnuRemoveArtist"
        Me.mnuRemoveAlbum.Size = New System.Drawing.Size(150, 26)
        '
        'mnuRemoveAlbumItem
        '
        Me.mnuRemoveAlbumItem.Name = "mnuRemoveAlbumItem"
        Me.mnuRemoveAlbumItem.Size = New System.Drawing.Size(149, 22)
        Me.mnuRemoveAlbumItem.Text = "Remove Item"
        Me.mnuRemoveAlbumItem.ToolTipText = "Remove Item From List"
        '
        'tabGenre
        '
        Me.tabGenre.Controls.Add(Me.lstGenre)
        Me.tabGenre.Location = New System.Drawing.Point(4, 22)
        Me.tabGenre.Name = "tabGenre"
        Me.tabGenre.Size = New System.Drawing.Size(285, 188)
        Me.tabGenre.TabIndex = 2
        Me.tabGenre.Text = "Genre"
        Me.tabGenre.UseVisualStyleBackColor = True
        '
        'lstGenre
        '
        Me.lstGenre.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lstGenre.ContextMenuStrip = Me.mnuRemoveGenre
        Me.lstGenre.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstGenre.FormattingEnabled = True
        Me.lstGenre.Location = New System.Drawing.Point(0, 0)
        Me.lstGenre.Name = "lstGenre"
        Me.lstGenre.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstGenre.Size = New System.Drawing.Size(285, 186)
        Me.lstGenre.TabIndex = 1
        '
        'mnuRemoveGenre
        '
        Me.mnuRemoveGenre.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemoveGenreItem})
        Me.mnuRemoveGenre.Name = "mnuRemoveArtist"
        Me.mnuRemoveGenre.Size = New System.Drawing.Size(150, 26)
        '
        'mnuRemoveGenreItem
        '
        Me.mnuRemoveGenreItem.Name = "mnuRemoveGenreItem"
        Me.mnuRemoveGenreItem.Size = New System.Drawing.Size(149, 22)
        Me.mnuRemoveGenreItem.Text = "Remove Item"
        Me.mnuRemoveGenreItem.ToolTipText = "Remove Item From List"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(41, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(251, 28)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select the item(s) you want to remove, right-click your mouse and choose Remove."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(213, 256)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(3, 255)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(75, 23)
        Me.btnClearAll.TabIndex = 5
        Me.btnClearAll.Text = "Remove All"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnEditFilters
        '
        Me.btnEditFilters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEditFilters.Image = My.Resources.Resources.filter
        Me.btnEditFilters.Location = New System.Drawing.Point(12, 9)
        Me.btnEditFilters.Name = "btnEditFilters"
        Me.btnEditFilters.Size = New System.Drawing.Size(24, 24)
        Me.btnEditFilters.TabIndex = 9
        Me.btnEditFilters.TabStop = False
        '
        'EditFilters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 285)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnEditFilters)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditFilters"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EditFilters"
        Me.TabControl1.ResumeLayout(False)
        Me.tabArtist.ResumeLayout(False)
        Me.mnuRemoveArtist.ResumeLayout(False)
        Me.tabAlbums.ResumeLayout(False)
        Me.mnuRemoveAlbum.ResumeLayout(False)
        Me.tabGenre.ResumeLayout(False)
        Me.mnuRemoveGenre.ResumeLayout(False)
        CType(Me.btnEditFilters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabArtist As System.Windows.Forms.TabPage
    Friend WithEvents tabAlbums As System.Windows.Forms.TabPage
    Friend WithEvents lstArtist As System.Windows.Forms.ListBox
    Friend WithEvents tabGenre As System.Windows.Forms.TabPage
    Friend WithEvents lstAlbums As System.Windows.Forms.ListBox
    Friend WithEvents lstGenre As System.Windows.Forms.ListBox
    Friend WithEvents mnuRemoveArtist As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemoveArtistItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveAlbum As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemoveAlbumItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveGenre As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemoveGenreItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnEditFilters As System.Windows.Forms.PictureBox
End Class
