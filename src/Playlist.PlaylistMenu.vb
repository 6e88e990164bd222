' Handles the context-menu commands for the playlist grid: removing and renaming playlist files
' kept in the playlist folder under the startup path, opening frmInfo for a selected row's artist
' and album, and adding the songs of selected albums or genres to a playlist picked in the
' SelectPlaylist dialog. The handlers share form state: lCurrentPlaylist follows removals and
' renames, lRenamedPlaylist records the latest new name, and lTempPlaylist is filled by
' GetArtistSongs calls and then passed to SaveToPlaylist. Each playlist name is read from a bound
' row's column with trailing null characters trimmed.
Partial Public Class Playlist
    Inherits System.Windows.Forms.Form

    Private Sub menuPlaylistRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuPlaylistRemove.Click
        ' Answering No stops before anything is touched; Yes removes every selected row and its
        ' file.
        If MsgBox("Are you sure you want to delete the selected playlist(s)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remove Playlist") = MsgBoxResult.No Then Exit Sub

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            ' For a row whose Playlist column is "Rock" this gives StartupPath\playlist\Rock.upl;
            ' the path is built while the row's bound item is still in the list.
            Dim lSelectedPlaylistItem As String = Application.StartupPath + "\playlist\" + row.DataBoundItem("Playlist").ToString.TrimEnd(vbNullChar) + ".upl"

            ' Clears lCurrentPlaylist when the playlist being removed is the current one, so it
            ' does not keep the removed playlist's name.
            If lCurrentPlaylist = row.DataBoundItem("Playlist").ToString.TrimEnd(vbNullChar) Then
                lCurrentPlaylist = ""
            End If

            ' The row goes from the bound list: Mono's grid takes Rows.Remove off its own list only,
            ' and its later rows then show the wrong playlists.
            row.DataBoundItem.Delete()

            ' The row has already left the grid by this point, so a failed delete is shown; the
            ' playlist is listed again next time.
            Try
                IO.File.Delete(lSelectedPlaylistItem)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Remove Playlist")
            End Try
        Next
    End Sub

    Private Sub menuPlaylistRename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuPlaylistRename.Click
' GoTo Rename starts the For Each again from the first selected row, asking for a name once more.
Rename:
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            Dim lNewPlaylist As String = InputBox("Enter the name you want to rename this playlist as...", "Rename Playlist")
            Dim lRemovedIndex As Integer = row.Index
            Dim lOriginalPlaylist As String = Application.StartupPath + "\playlist\" + row.DataBoundItem("Playlist").ToString.TrimEnd(vbNullChar) + ".upl"

            ' InputBox returns "" on Cancel, so Cancel or an empty or blank entry leaves the row
            ' unrenamed.
            If Trim(lNewPlaylist) <> "" Then
                Dim lNewPlaylistPath As String = Application.StartupPath + "\playlist\" + Trim(lNewPlaylist) + ".upl"
                ' An existing file is never overwritten: Yes asks again through GoTo Rename, No
                ' leaves this row as it is and moves to the next.
                If IO.File.Exists(lNewPlaylistPath) Then
                    If MsgBox("A Playlist with that name already exists. Do you want to try again?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Rename Playlist") = MsgBoxResult.Yes Then
                        GoTo Rename
                    End If
                Else
                    ' RenameFile takes a bare file name, not a path, so the file stays in the
                    ' playlist folder; a name that is no file name is refused with the reason.
                    Try
                        My.Computer.FileSystem.RenameFile(lOriginalPlaylist, Trim(lNewPlaylist) + ".upl")
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Rename Playlist")
                        ' After a failed rename, lCurrentPlaylist and the grid stay as they were.
                        Continue For
                    End Try
                    ' The row still holds the old name here, because GetPlaylistList reloads the
                    ' grid only afterwards.
                    If lCurrentPlaylist = row.DataBoundItem("Playlist").ToString.TrimEnd(vbNullChar) Then
                        lCurrentPlaylist = Trim(lNewPlaylist)
                    End If
                    lRenamedPlaylist = Trim(lNewPlaylist)
                    GetPlaylistList()
                End If
            End If
        Next row
    End Sub

    Private Sub menuNowPlayingMoreInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuNowPlayingMoreInfo.Click
        ' Counts down from the last selected row, but Exit For leaves after the first pass, so
        ' only the row at the highest selected index is used; with no selection frmInfo keeps its
        ' previous Artist and Album.
        For i As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
            Dim row As DataGridViewRow = DataGridView1.SelectedRows(i)
            frmInfo.Artist = row.DataBoundItem("Artist").ToString.TrimEnd(vbNullChar)
            frmInfo.Album = row.DataBoundItem("Album").ToString.TrimEnd(vbNullChar)
            Exit For
        Next i

        ' CanFocus is true for a form that is shown and enabled: it is restored if minimized and
        ' focused; otherwise it is shown.
        If frmInfo.CanFocus Then
            If frmInfo.WindowState = FormWindowState.Minimized Then
                frmInfo.WindowState = FormWindowState.Normal
            End If

            frmInfo.Focus()
        Else
            frmInfo.Show()
        End If
    End Sub

    Private Sub menuAlbumAddToPlaylist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuAlbumAddToPlaylist.Click
        ' The dialog leaves this playlist out of its list.
        SelectPlaylist.CurrentPlaylist = lCurrentPlaylist
        SelectPlaylist.ShowDialog()
        ' Cancel sets SelectedPlaylist to "", and closing the dialog another way leaves it
        ' Nothing, which equals "" in Visual Basic, so neither case saves anything.
        If SelectPlaylist.SelectedPlaylist = "" Then
        Else
            lTempPlaylist.Clear()
            For i As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
                Dim row As DataGridViewRow = DataGridView1.SelectedRows(i)
                GetArtistSongs(3, row.DataBoundItem("Album").ToString.TrimEnd(vbNullChar))
            Next
            SaveToPlaylist(SelectPlaylist.SelectedPlaylist, lTempPlaylist)
            lTempPlaylist.Clear()
        End If
        ' Disposing the default SelectPlaylist instance makes the next use create a fresh form, so
        ' this run's SelectedPlaylist cannot carry over.
        SelectPlaylist.Dispose()
    End Sub

    Private Sub menuGenreAddToPlaylist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuGenreAddToPlaylist.Click
        SelectPlaylist.CurrentPlaylist = lCurrentPlaylist
        SelectPlaylist.ShowDialog()
        If SelectPlaylist.SelectedPlaylist = "" Then
        Else
            ' lTempPlaylist is cleared before and after, so only what GetArtistSongs adds for the
            ' selected genres is saved.
            lTempPlaylist.Clear()
            For i As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 To 0 Step -1
                Dim row As DataGridViewRow = DataGridView1.SelectedRows(i)
                GetArtistSongs(3, row.DataBoundItem("Genre").ToString.TrimEnd(vbNullChar))
            Next
            SaveToPlaylist(SelectPlaylist.SelectedPlaylist, lTempPlaylist)
            lTempPlaylist.Clear()
        End If
        SelectPlaylist.Dispose()
    End Sub
End Class
