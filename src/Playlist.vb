' Holds the designer-side half of the Playlist form: disposal of the designer component container,
' the WithEvents menu items, labels, combo box and timer, and private fields holding data tables,
' tooltips, strings, flags, a control reference and a collection. The constructor calls
' InitializeComponent.
Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Playlist
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form disposal still runs if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call and only when the container
            ' was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents menuNowPlayingSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuNowPlayingMoreInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuNowPlayingSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuNowPlayingShuffle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblNoEntries As System.Windows.Forms.Label
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents cboAge As System.Windows.Forms.ComboBox
    Friend WithEvents menuNowPlayingClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timRefresh As System.Windows.Forms.Timer

    ''' <summary>
    ''' These tables are built by field initializers, which run before the constructor body.
    ''' </summary>
    Private lTableAll As New DataTable
    Private lTableArtist As New DataTable
    Private lTableAlbum As New DataTable
    Private lTableSong As New DataTable

    Private lControl As String

    Private lVarious As Boolean
    Private lContextMenu As Control

    Private lMenu As String

    Private toolTip As New ToolTip
    Private toolTip2 As New ToolTip

    ''' <summary>
    ''' Unlike the other tables, this one is given a table name at creation.
    ''' </summary>
    Private NPtable As New DataTable("Generic")

    Private lCurrentPlaylist As String
    Private lFilterDate As String
    Private lLoading As Boolean

    Private lTempPlaylist As New Collection

    Private lRenamedPlaylist As String
    Private lArtistCount As Integer

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
