' Lets the user view and delete saved album, artist and genre entries, kept in either the
' Favorites or the Filtered table depending on the shared gEditFilterMode value. On load,
' LoadFilters reads every row of the chosen table through the shared cnConn connection and sorts
' each description into one of three list boxes by its FilterType. Right-clicking a list sets its
' selection and the wording of its context menu; that menu's remove command then deletes each
' selected entry from the table and the list, while the clear-all button deletes every row of the
' type shown on the current tab. The three lists are drawn by their own handlers so stored
' trailing NUL characters are not shown.
Imports System.Data.OleDb
Public Class EditFilters

    ''' <summary>
    ''' The lists are emptied first because LoadFilters only appends to them.
    ''' </summary>
    Private Sub EditFilters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstAlbums.Items.Clear()
        lstArtist.Items.Clear()
        lstGenre.Items.Clear()

        LoadFilters()
    End Sub

    ''' <summary>
    ''' Fills the three lists from the table chosen by gEditFilterMode; any value other than
    ''' FAVORITES picks the Filtered table, and the window title and button image follow the same
    ''' choice.
    ''' </summary>
    Private Sub LoadFilters()
        Dim dt As New DataTable
        Dim Cmd As New OleDbCommand
        Dim adp As New OleDbDataAdapter
        Dim StrSQL As String = ""

        If gEditFilterMode = "FAVORITES" Then
            Me.Text = " Edit Favorites"
            StrSQL = "SELECT [FilterType], [Description] FROM [Favorites] ORDER BY [Description]"
            btnEditFilters.Image = My.Resources.favorite
        Else
            Me.Text = " Edit Filters"
            StrSQL = "SELECT [FilterType], [Description] FROM [Filtered] ORDER BY [Description]"
            btnEditFilters.Image = My.Resources.filter
        End If

        dt.Clear()
        ' The connection is shared, so it is opened only when closed and is not closed here; the
        ' delete handlers reuse it.
        If cnConn.State = ConnectionState.Closed Then cnConn.Open()
        With Cmd
            .Parameters.Clear()
            .CommandText = StrSQL
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With
        adp.SelectCommand = Cmd
        ' Rows arrive in the ORDER BY [Description] order, so each list receives its entries
        ' already sorted.
        adp.Fill(dt)
        adp.Dispose()

        For Each dr As DataRow In dt.Rows
            ' Trailing NUL characters are trimmed so the type compares equal to the literals
            ' below; a row with any other type is skipped. The description is kept as stored, so
            ' a delete matches its row; the lists draw it without trailing NULs.
            Select Case dr("FilterType").ToString.TrimEnd(Chr(0))
                Case "ALBUM"
                    lstAlbums.Items.Add(dr("Description").ToString)
                Case "ARTIST"
                    lstArtist.Items.Add(dr("Description").ToString)
                Case "GENRE"
                    lstGenre.Items.Add(dr("Description").ToString)
            End Select
        Next

        ' Selecting the first entry of each non-empty list gives the remove command a target
        ' without a click; the count check is needed because SetSelected on an empty list throws.
        If lstAlbums.Items.Count > 0 Then lstAlbums.SetSelected(0, True)
        If lstArtist.Items.Count > 0 Then lstArtist.SetSelected(0, True)
        If lstGenre.Items.Count > 0 Then lstGenre.SetSelected(0, True)

        ' Tab 0 is the artist tab, since btnClearAll_Click maps tab indexes 0, 1 and 2 to artist,
        ' album and genre.
        TabControl1.SelectedIndex = 0
        dt.Dispose()
        Cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes the selected album entries from the current table one row at a time and removes each
    ''' from the list, then reselects the entry just above the first removed one. The delete matches
    ''' both FilterType and Description, so one statement removes every album row with that
    ''' description.
    ''' </summary>
    Private Sub mnuRemoveAlbumItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveAlbumItem.Click
        Dim Cmd As New OleDbCommand
        Dim StrSQL As String = ""
        Dim InsSel As Integer = -1

        If gEditFilterMode = "FAVORITES" Then
            StrSQL = "DELETE * FROM [Favorites] WHERE [FilterType] = 'ALBUM' AND [Description] = @Description"
        Else
            StrSQL = "DELETE * FROM [Filtered] WHERE [FilterType] = 'ALBUM' AND [Description] = @Description"
        End If

        If cnConn.State = ConnectionState.Closed Then cnConn.Open()

        ' Each pass deletes and removes the last selected entry; removing it from Items also
        ' drops it from SelectedItems, so the loop ends once nothing is selected. The last, as Mono
        ' does not move the selection of the entries after a removed one.
        While lstAlbums.SelectedItems.Count > 0
            With Cmd
                .Parameters.Clear()
                ' OleDb binds parameters by position, so this single value fills the one
                ' @Description placeholder whatever its name.
                .Parameters.AddWithValue("@Description", lstAlbums.SelectedItems(lstAlbums.SelectedItems.Count - 1).ToString)
                .CommandText = StrSQL
                .CommandType = CommandType.Text
                .Connection = cnConn
            End With
            Try
                ' A failed delete is shown and ends the removal, so the entry stays on the list
                ' as it stays in the database.
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Remove Items")
                Exit While
            End Try
            ' InsSel is set on the first successful pass only, when SelectedIndex still gives the
            ' lowest selected index. Example: with A, B, C, D, E and B and D selected,
            ' SelectedIndex is 1, so InsSel is 0; D then B are removed, leaving A, C, E, and A is
            ' reselected. Every entry above the lowest selected one survives, so InsSel names an
            ' entry still in the list.
            If InsSel = -1 Then
                If lstAlbums.SelectedIndex - 1 > -1 Then
                    InsSel = lstAlbums.SelectedIndex - 1
                Else
                    InsSel = 0
                End If
            End If
            lstAlbums.Items.Remove(lstAlbums.SelectedItems(lstAlbums.SelectedItems.Count - 1))

        End While


        ' If the first delete failed, InsSel is still -1 and the selection is left as it was; the
        ' count check covers a list emptied by the removal.
        If InsSel > -1 And lstAlbums.Items.Count > 0 Then
            lstAlbums.SetSelected(InsSel, True)
        End If

        Cmd.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Owner-draws each artist entry: selected rows get a fixed highlight colour painted over the
    ''' standard background, and the text comes from GetItemText and is trimmed only for drawing, so
    ''' the item itself keeps any NULs.
    ''' </summary>
    Private Sub lstArtist_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles lstArtist.DrawItem

        ' Draw the background of the ListBox control for each item.
        e.DrawBackground()
        ' Index is -1 when an empty list is painted, so only the background is drawn then.
        If e.Index < 0 Then Exit Sub

        ' If the item is selected, fill it with the darker highlight color.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            'Used to make the color of selected items darker
            Using highlightBrush As New SolidBrush(Color.FromArgb(169, 183, 201))
                e.Graphics.FillRectangle(highlightBrush, e.Bounds)
            End Using
        End If

        ' Draw the current item text
        Using foreBrush As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(lstArtist.GetItemText(lstArtist.Items(e.Index)).TrimEnd(Chr(0)), e.Font, foreBrush, e.Bounds)
        End Using
        ' DrawFocusRectangle draws only when the item's state includes focus.
        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' Same drawing as the artist list, applied to album entries.
    ''' </summary>
    Private Sub lstAlbums_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles lstAlbums.DrawItem

        ' Draw the background of the ListBox control for each item.
        e.DrawBackground()
        If e.Index < 0 Then Exit Sub

        ' If the item is selected, fill it with the darker highlight color.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            'Used to make the color of selected items darker
            Using highlightBrush As New SolidBrush(Color.FromArgb(169, 183, 201))
                e.Graphics.FillRectangle(highlightBrush, e.Bounds)
            End Using
        End If

        ' Draw the current item text
        Using foreBrush As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(lstAlbums.GetItemText(lstAlbums.Items(e.Index)).TrimEnd(Chr(0)), e.Font, foreBrush, e.Bounds)
        End Using
        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' Same drawing as the artist list, applied to genre entries.
    ''' </summary>
    Private Sub lstGenre_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles lstGenre.DrawItem

        ' Draw the background of the ListBox control for each item.
        e.DrawBackground()
        If e.Index < 0 Then Exit Sub

        ' If the item is selected, fill it with the darker highlight color.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            'Used to make the color of selected items darker
            Using highlightBrush As New SolidBrush(Color.FromArgb(169, 183, 201))
                e.Graphics.FillRectangle(highlightBrush, e.Bounds)
            End Using
        End If

        ' Draw the current item text
        Using foreBrush As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(lstGenre.GetItemText(lstGenre.Items(e.Index)).TrimEnd(Chr(0)), e.Font, foreBrush, e.Bounds)
        End Using
        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' Same removal as for albums, against rows whose FilterType is ARTIST: the last selected entry
    ''' is deleted and removed on each pass, a failed delete is shown and stops the loop, and InsSel
    ''' keeps the entry above the first removed one for reselection.
    ''' </summary>
    Private Sub mnuRemoveArtistItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveArtistItem.Click
        Dim Cmd As New OleDbCommand
        Dim StrSQL As String = ""
        Dim InsSel As Integer = -1

        If gEditFilterMode = "FAVORITES" Then
            StrSQL = "DELETE * FROM [Favorites] WHERE [FilterType] = 'ARTIST' AND [Description] = @Description"
        Else
            StrSQL = "DELETE * FROM [Filtered] WHERE [FilterType] = 'ARTIST' AND [Description] = @Description"
        End If

        If cnConn.State = ConnectionState.Closed Then cnConn.Open()

        While lstArtist.SelectedItems.Count > 0
            With Cmd
                .Parameters.Clear()
                .Parameters.AddWithValue("@Description", lstArtist.SelectedItems(lstArtist.SelectedItems.Count - 1).ToString)
                .CommandText = StrSQL
                .CommandType = CommandType.Text
                .Connection = cnConn
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Remove Items")
                Exit While
            End Try
            ' Example: with only the third entry selected, SelectedIndex is 2 and InsSel becomes
            ' 1, so the second entry is selected once the third is gone.
            If InsSel = -1 Then
                If lstArtist.SelectedIndex - 1 > -1 Then
                    InsSel = lstArtist.SelectedIndex - 1
                Else
                    InsSel = 0
                End If
            End If
            lstArtist.Items.Remove(lstArtist.SelectedItems(lstArtist.SelectedItems.Count - 1))
        End While

        If InsSel > -1 And lstArtist.Items.Count > 0 Then
            lstArtist.SetSelected(InsSel, True)
        End If

        Cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Genre counterpart of the album removal; it differs only in the GENRE type and the list it
    ''' works on.
    ''' </summary>
    Private Sub mnuRemoveGenreItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveGenreItem.Click
        Dim Cmd As New OleDbCommand
        Dim StrSQL As String = ""
        Dim InsSel As Integer = -1

        If gEditFilterMode = "FAVORITES" Then
            StrSQL = "DELETE * FROM [Favorites] WHERE [FilterType] = 'GENRE' AND [Description] = @Description"
        Else
            StrSQL = "DELETE * FROM [Filtered] WHERE [FilterType] = 'GENRE' AND [Description] = @Description"
        End If

        If cnConn.State = ConnectionState.Closed Then cnConn.Open()

        ' As for albums, each pass deletes and removes the last selected entry.
        While lstGenre.SelectedItems.Count > 0
            With Cmd
                .Parameters.Clear()
                .Parameters.AddWithValue("@Description", lstGenre.SelectedItems(lstGenre.SelectedItems.Count - 1).ToString)
                .CommandText = StrSQL
                .CommandType = CommandType.Text
                .Connection = cnConn
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Remove Items")
                Exit While
            End Try
            If InsSel = -1 Then
                If lstGenre.SelectedIndex - 1 > -1 Then
                    InsSel = lstGenre.SelectedIndex - 1
                Else
                    InsSel = 0
                End If
            End If
            lstGenre.Items.Remove(lstGenre.SelectedItems(lstGenre.SelectedItems.Count - 1))
        End While

        ' Removing every genre leaves the list empty, and the count check then skips SetSelected,
        ' which would throw.
        If InsSel > -1 And lstGenre.Items.Count > 0 Then
            lstGenre.SetSelected(InsSel, True)
        End If

        Cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes every row of the type shown on the current tab from the current table after the user
    ''' confirms. The type literal is picked from fixed values by tab index, so no user text enters
    ''' the SQL and no parameter is needed.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        Dim Cmd As New OleDbCommand
        Dim StrSQL As String = ""
        Dim Msg As String = "Are you sure you want to remove all of your "

        If gEditFilterMode = "FAVORITES" Then
            StrSQL = "DELETE * FROM [Favorites] WHERE [FilterType] = "
        Else
            StrSQL = "DELETE * FROM [Filtered] WHERE [FilterType] = "
        End If

        ' Tab indexes 0, 1 and 2 map to artist, album and genre, the same order used below to pick
        ' the list to empty.
        Select Case TabControl1.SelectedIndex
            Case 0
                Msg &= "Artist"
                StrSQL &= "'ARTIST'"
            Case 1
                Msg &= "Album"
                StrSQL &= "'ALBUM'"
            Case 2
                Msg &= "Genre"
                StrSQL &= "'GENRE'"
        End Select
        If gEditFilterMode = "FAVORITES" Then
            Msg &= " Favories?"
        Else
            Msg &= " Filters?"
        End If


        ' Only a No answer stops here, leaving both the table and the list untouched.
        If MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Remove Items") = MsgBoxResult.No Then Exit Sub

        If cnConn.State = ConnectionState.Closed Then cnConn.Open()

        With Cmd
            .Parameters.Clear()
            .CommandText = StrSQL
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With

        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Remove Items")
            ' The command is disposed here as well because Exit Sub skips the disposal at the end.
            Cmd.Dispose()
            Exit Sub
        End Try


        ' The list is emptied only once the delete succeeded.
        Select Case TabControl1.SelectedIndex
            Case 0
                lstArtist.Items.Clear()
            Case 1
                lstAlbums.Items.Clear()
            Case 2
                lstGenre.Items.Clear()
        End Select

        Cmd.Dispose()
    End Sub

    ''' <summary>
    ''' On a right-click, makes the selection match what the remove menu will act on: clicking an
    ''' already selected entry keeps a multi-selection, clicking an unselected one selects only that
    ''' entry, and clicking below the entries detaches the menu and clears the selection.
    ''' </summary>
    Private Sub lstArtist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstArtist.MouseDown

        If MouseButtons.Right = e.Button Then
            Dim aPoint As Point
            Dim i As Integer
            Dim bWasSelected As Boolean = False
            aPoint.X = e.X
            aPoint.Y = e.Y
            i = lstArtist.IndexFromPoint(aPoint)
            If i > -1 Then
                lstArtist.ContextMenuStrip = Me.mnuRemoveArtist
                ' Selected entries are compared by text, so with two entries of the same text, one
                ' selected, a right-click on the other counts as already selected and the
                ' selection is kept.
                For Each dr As Object In lstArtist.SelectedItems
                    If dr.ToString = lstArtist.Items(lstArtist.IndexFromPoint(aPoint)).ToString Then
                        bWasSelected = True
                        Exit For
                    End If
                Next
            Else
                lstArtist.ContextMenuStrip = Nothing
            End If

            ' When the click missed every entry, IndexFromPoint returns -1, and setting
            ' SelectedIndex to -1 leaves nothing selected.
            If bWasSelected = False Then
                lstArtist.ClearSelected()
                lstArtist.SelectedIndex = lstArtist.IndexFromPoint(aPoint)
            End If

        End If

        ' Runs outside the right-button check, so any button press sets the singular or plural
        ' wording from the selection count at that moment.
        If lstArtist.SelectedItems.Count > 1 Then
            mnuRemoveArtistItem.Text = "Remove Items"
        Else
            mnuRemoveArtistItem.Text = "Remove Item"
        End If

    End Sub

    ''' <summary>
    ''' Album counterpart of the artist handler, attaching mnuRemoveAlbum and updating
    ''' mnuRemoveAlbumItem.
    ''' </summary>
    Private Sub lstAlbums_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstAlbums.MouseDown

        If MouseButtons.Right = e.Button Then
            Dim aPoint As Point
            Dim i As Integer
            Dim bWasSelected As Boolean = False
            aPoint.X = e.X
            aPoint.Y = e.Y
            i = lstAlbums.IndexFromPoint(aPoint)
            If i > -1 Then
                lstAlbums.ContextMenuStrip = Me.mnuRemoveAlbum
                For Each dr As Object In lstAlbums.SelectedItems
                    If dr.ToString = lstAlbums.Items(lstAlbums.IndexFromPoint(aPoint)).ToString Then
                        bWasSelected = True
                        Exit For
                    End If
                Next
            Else
                lstAlbums.ContextMenuStrip = Nothing
            End If

            If bWasSelected = False Then
                lstAlbums.ClearSelected()
                lstAlbums.SelectedIndex = lstAlbums.IndexFromPoint(aPoint)
            End If

        End If

        If lstAlbums.SelectedItems.Count > 1 Then
            mnuRemoveAlbumItem.Text = "Remove Items"
        Else
            mnuRemoveAlbumItem.Text = "Remove Item"
        End If

    End Sub

    ''' <summary>
    ''' Genre counterpart of the artist handler, attaching mnuRemoveGenre and updating
    ''' mnuRemoveGenreItem.
    ''' </summary>
    Private Sub lstGenre_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstGenre.MouseDown

        If MouseButtons.Right = e.Button Then
            Dim aPoint As Point
            Dim i As Integer
            Dim bWasSelected As Boolean = False
            aPoint.X = e.X
            aPoint.Y = e.Y
            i = lstGenre.IndexFromPoint(aPoint)
            If i > -1 Then
                lstGenre.ContextMenuStrip = Me.mnuRemoveGenre
                For Each dr As Object In lstGenre.SelectedItems
                    If dr.ToString = lstGenre.Items(lstGenre.IndexFromPoint(aPoint)).ToString Then
                        bWasSelected = True
                        Exit For
                    End If
                Next
            Else
                lstGenre.ContextMenuStrip = Nothing
            End If

            ' An unselected entry under the pointer replaces any multi-selection, so the remove
            ' command then acts on that entry alone.
            If bWasSelected = False Then
                lstGenre.ClearSelected()
                lstGenre.SelectedIndex = lstGenre.IndexFromPoint(aPoint)
            End If

        End If

        If lstGenre.SelectedItems.Count > 1 Then
            mnuRemoveGenreItem.Text = "Remove Items"
        Else
            mnuRemoveGenreItem.Text = "Remove Item"
        End If

    End Sub

End Class
