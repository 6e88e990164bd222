''' <summary>
''' Dialog that lists saved playlists for the caller to pick one: the caller sets CurrentPlaylist
''' before ShowDialog and reads SelectedPlaylist afterwards. Load lists each .upl file in the
''' playlist folder that contains a line reading exactly UMP!, leaving out CurrentPlaylist; OK
''' stores the chosen name and Cancel stores an empty string.
''' </summary>
Public Class SelectPlaylist
    Private lPlaylist As String
    Private lSelectedPlaylist As String

    Public Property CurrentPlaylist() As String
        Get
            Return lPlaylist
        End Get
        Set(ByVal value As String)
            lPlaylist = value
        End Set
    End Property

    Public Property SelectedPlaylist() As String
        Get
            Return lSelectedPlaylist
        End Get
        Set(ByVal value As String)
            lSelectedPlaylist = value
        End Set
    End Property

    Private Sub SelectPlaylist_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim lPlaylistFile As String
        ' A missing playlist folder lists no playlists.
        Dim FileArray As String() = If(IO.Directory.Exists(Application.StartupPath + "\playlist"), IO.Directory.GetFiles(Application.StartupPath + "\playlist", "*.upl"), New String() {})
        Dim FileReader As IO.StreamReader
        Dim sLine As String = ""
        Dim lArrayPath As String()

        lstPlaylists.Items.Clear()
        For Each lPlaylistFile In FileArray
            FileReader = New IO.StreamReader(lPlaylistFile)
            Do
                sLine = FileReader.ReadLine
                If Not sLine Is Nothing Then
                    If sLine = "UMP!" Then
                        lArrayPath = Split(lPlaylistFile.Replace(IO.Path.DirectorySeparatorChar, "\"c), "\")
                        ' The name is the last path segment minus its last four characters, the
                        ' .upl extension: ...\playlist\Rock.upl gives Rock. Separators are first
                        ' turned into backslashes so the split also works where the separator is a
                        ' slash.
                        If lPlaylist <> Strings.Left(lArrayPath(lArrayPath.Count - 1), lArrayPath(lArrayPath.Count - 1).Length - 4) Then
                            lstPlaylists.Items.Add(Strings.Left(lArrayPath(lArrayPath.Count - 1), lArrayPath(lArrayPath.Count - 1).Length - 4))
                        End If
                    End If
                End If
            Loop Until sLine Is Nothing
            FileReader.Close()
        Next

        ' With no playlist listed, OK is disabled and a notice shown, so no name can be chosen.
        If lstPlaylists.Items.Count > 0 Then
            lstPlaylists.SelectedIndex = 0
        Else
            btnOk.Enabled = False
            lblNoEntries.Visible = True
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        lSelectedPlaylist = lstPlaylists.SelectedItem
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' An empty string tells the caller nothing was chosen.
        lSelectedPlaylist = ""
        Me.Close()
    End Sub
End Class
