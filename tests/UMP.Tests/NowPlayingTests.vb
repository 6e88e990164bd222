Imports System.IO
Imports NAudio.Wave
Imports UMP.Tests.PlayHelp

Public Class NowPlayingTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' After each test, ResetPlayer runs on the UI thread so that the next test starts without
        ' this test's player.
        Ui(AddressOf ResetPlayer)
    End Sub

    ''' <summary>Shows the queue under the Now Playing node and, when rows are given, selects them.</summary>
    Private Shared Sub ShowQueue(ByVal pl As Object, ParamArray rows() As Integer)
        Dim tree As Object = PlayCtl(pl, "treeSelection")
        ' Selecting the Now Playing node and then calling ShowNowPlaying fills the grid with the
        ' queue. With no rows given, the selection that ShowNowPlaying made is kept, which the
        ' check of the playing row relies on.
        tree.SelectedNode = tree.Nodes(gNowPlayingNode)
        CallPrivate(pl, "ShowNowPlaying")
        If rows.Length = 0 Then Exit Sub
        ' Cleared first so that only the given rows end up selected.
        PlayCtl(pl, "DataGridView1").ClearSelection()
        For Each r In rows
            PlayCtl(pl, "DataGridView1").Rows(r).Selected = True
        Next
    End Sub

    Private Shared Sub Pick(ByVal pl As Object, ByVal handler As String)
        ' Calls the named private handler with the form as sender and empty event data.
        CallPrivate(pl, handler, pl, EventArgs.Empty)
    End Sub

    Private Shared Function Titles() As String()
        ' Reads the queue itself, while GridTitles reads the grid's first column, so tests can
        ' check that the two agree.
        Return gNowPlaying.Select(Function(s) s.SongTitle).ToArray()
    End Function

    Private Shared Function GridTitles(ByVal pl As Object) As String()
        Dim grid As DataGridView = PlayCtl(pl, "DataGridView1")
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    ''' <summary>Starts the song at index i and pauses it, so that no timer moves on meanwhile.</summary>
    Private Shared Sub PlayAndPause(ByVal i As Integer)
        Dim main As Object = DefaultForm("frmMain")
        ' Setting the Tag to i together with gPlayerChanged and gOKToPlay asks the player to start
        ' song i. The button click afterwards pauses it.
        main.btnPlay.Tag = i : gPlayerChanged = True : gOKToPlay = True
        Assert.True(PumpUntil(Function() Playing() AndAlso PlayingTitle() = gNowPlaying(i).SongTitle, 5), "the song did not start")
        CallPrivate(main, "btnPlay_Click", main, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub PlayNowAndDoubleClickMakeARowTheOnePlaying()
        Dim pl As Object = Fresh()
        Ui(Sub()
               Queue("a440.mp3", "c262.mp3", "e330.mp3")
               ShowQueue(pl, 2)
               Pick(pl, "menuNowPlayingPlayNow_Click")
               Assert.True(PumpUntil(Function() Playing() AndAlso PlayingTitle() = "e330.mp3", 5), "Play Now")
               ' Play Now starts the selected row, index 2.
               Assert.Equal(2, PlayIndex())
               ' The queue shown again marks the playing row.
               ShowQueue(pl)
               Assert.Equal(2, PlayCtl(pl, "DataGridView1").SelectedRows(0).Index)
               ShowQueue(pl, 0)
               Pick(pl, "DataGridView1_DoubleClick")
               Assert.True(PumpUntil(Function() Playing() AndAlso PlayingTitle() = "a440.mp3", 5), "double-click")
               Assert.Equal(0, PlayIndex())
           End Sub)
    End Sub

    <Fact>
    Public Sub MovingAndRemovingRowsKeepTheIndexOnThePlayingSong()
        Dim pl As Object = Fresh()
        Ui(Sub()
               Queue("a440.mp3", "c262.mp3", "e330.mp3")
               PlayAndPause(1)
               ' Up and down with the playing row itself.
               ShowQueue(pl, 1)
               ' Moving the playing row up from 1 swaps it with row 0, and PlayIndex follows it to
               ' 0. Moving it down takes both back to 1.
               Pick(pl, "menuNowPlayingMoveUp_Click")
               Assert.Equal({"c262.mp3", "a440.mp3", "e330.mp3"}, Titles())
               Assert.Equal(Titles(), GridTitles(pl))
               Assert.Equal(0, PlayIndex())
               Pick(pl, "menuNowPlayingMoveDown_Click")
               Assert.Equal({"a440.mp3", "c262.mp3", "e330.mp3"}, Titles())
               Assert.Equal(1, PlayIndex())
               ' A row moved past the playing one pushes it along.
               ShowQueue(pl, 2)
               ' Moving e330 from row 2 up past the playing c262 pushes the playing song to index
               ' 2.
               Pick(pl, "menuNowPlayingMoveUp_Click")
               Assert.Equal({"a440.mp3", "e330.mp3", "c262.mp3"}, Titles())
               Assert.Equal(2, PlayIndex())
               ' The playing (here paused) row is refused; a row above it goes and the index follows.
               ShowQueue(pl, 2)
               ' Removing the playing row brings up the "Cannot Remove Entry" box, and the queue
               ' keeps all three songs.
               Dim seen = AnswerMessageBoxes(DialogResult.OK, Sub() Pick(pl, "menuNowPlayingRemove_Click"))
               Assert.Equal("Cannot Remove Entry", seen.Single().Split(":"c)(0))
               Assert.Equal(3, gNowPlaying.Count)
               ShowQueue(pl, 0)
               ' Removing row 0, which sits above the playing row at 2, moves PlayIndex down to 1
               ' and leaves the player paused.
               Pick(pl, "menuNowPlayingRemove_Click")
               Assert.Equal({"e330.mp3", "c262.mp3"}, Titles())
               Assert.Equal(Titles(), GridTitles(pl))
               Assert.Equal(1, PlayIndex())
               Assert.Equal(PlaybackState.Paused, wavePlayer.PlaybackState)
               ' The first row goes no higher and the last no lower.
               ShowQueue(pl, 0)
               ' Moving the first row up and the last row down change nothing.
               Pick(pl, "menuNowPlayingMoveUp_Click")
               ShowQueue(pl, 1)
               Pick(pl, "menuNowPlayingMoveDown_Click")
               Assert.Equal({"e330.mp3", "c262.mp3"}, Titles())
               Assert.Equal(1, PlayIndex())
           End Sub)
    End Sub

    <Fact>
    Public Sub ARightClickInTheSelectionGivesTheQueuesMenuForAllItsRows()
        Dim pl As Object = Fresh()
        Ui(Sub()
               Queue("a440.mp3", "c262.mp3", "e330.mp3")
               ShowQueue(pl, 1, 2)
               Dim grid As DataGridView = PlayCtl(pl, "DataGridView1")
               Dim cell As Rectangle = grid.GetCellDisplayRectangle(0, 2, False)
               Dim press As New MouseEventArgs(MouseButtons.Right, 1, cell.X + 5, cell.Y + 5, 0)
               ' A right press inside the already selected row 2 is sent through the grid's own
               ' mouse methods, and Pump lets the menu open.
               CallPrivate(grid, "OnMouseDown", press)
               CallPrivate(grid, "OnMouseUp", press)
               Pump(200)
               Assert.Same(PlayCtl(pl, "menuNowPlaying"), grid.ContextMenuStrip)
               grid.ContextMenuStrip.Close()
               ' Sorted because the order of SelectedRows is not fixed.
               Assert.Equal({1, 2}, grid.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).OrderBy(Function(i) i))
           End Sub)
    End Sub

    <Fact>
    Public Sub ClearAsksThenStopsThePlayerAndEmptiesTheQueue()
        Dim pl As Object = Fresh()
        Ui(Sub()
               Queue("a440.mp3", "c262.mp3")
               PlayAndPause(0)
               ShowQueue(pl)
               ' Answering No leaves the queue and the paused player as they were.
               Dim seen = AnswerMessageBoxes(DialogResult.No, Sub() Pick(pl, "menuNowPlayingClear_Click"))
               Assert.Equal("Clear Playlist", seen.Single().Split(":"c)(0))
               Assert.Equal(2, gNowPlaying.Count)
               Assert.Equal(PlaybackState.Paused, wavePlayer.PlaybackState)
               AnswerMessageBoxes(DialogResult.Yes, Sub() Pick(pl, "menuNowPlayingClear_Click"))
               ' Answering Yes leaves no player, an empty queue, index -1 and gOKToPlay False.
               Assert.Null(wavePlayer)
               Assert.Empty(gNowPlaying)
               Assert.Equal(-1, PlayIndex())
               Assert.False(gOKToPlay)
           End Sub)
    End Sub

    <Fact>
    Public Sub ADownloadThatEndsAfterTheQueueChangedLeavesTheQueueAsItIs()
        Dim pl As Object = Fresh()
        Ui(Sub()
               Dim main As Object = DefaultForm("frmMain")
               ' Stands for the background download finishing without an error and without being
               ' cancelled.
               Dim finish = Sub() CallPrivate(main, "bgDownloader_RunWorkerCompleted", main, New ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False))
               Queue("a440.mp3", "c262.mp3", "e330.mp3")
               ' As tDownloader_Tick hands the last song to bgDownloader, still fetching it when that
               ' row moves up and when the queue is cleared.
               gTempEntry = gNowPlaying(2) : gTempPlayIndex = 2 : PlayCtl(main, "tDownloader").Enabled = False
               ShowQueue(pl, 2)
               Pick(pl, "menuNowPlayingMoveUp_Click")
               finish()
               ' The finished download leaves the moved order in place and switches the timer back
               ' on.
               Assert.Equal({"a440.mp3", "e330.mp3", "c262.mp3"}, Titles())
               Assert.True(PlayCtl(main, "tDownloader").Enabled)
               PlayCtl(main, "tDownloader").Enabled = False
               Pick(pl, "menuNowPlayingClear_Click")
               finish()
               ' Finishing after the clear does not put the fetched song back into the empty
               ' queue.
               Assert.Empty(gNowPlaying)
               Assert.True(PlayCtl(main, "tDownloader").Enabled)
           End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsAndSaveWriteThePlaylistFile()
        Dim upl As String = Path.Combine(Application.StartupPath, "playlist", "Now Test.upl")
        Dim pl As Object = Fresh()
        Ui(Sub()
               Queue("a440.mp3", "c262.mp3")
               ShowQueue(pl)
               ' Save As asks for the name in an InputBox.
               Dim ask As New Windows.Forms.Timer With {.Interval = 50}
               AddHandler ask.Tick, Sub()
                                        Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Save Playlist As..." AndAlso f.Visible)
                                        If box Is Nothing Then Exit Sub
                                        box.Controls.OfType(Of TextBox)().Single().Text = "Now Test"
                                        box.DialogResult = DialogResult.OK
                                    End Sub
               ask.Start()
               Dim seen = AnswerMessageBoxes(DialogResult.OK, Sub() Pick(pl, "menuNowPlayingSaveAs_Click"))
               ask.Stop()
               Assert.Equal({"Save Playlist: Playlist was saved."}, seen)
               ' The file holds a "UMP!" line followed by one line per queued song, each with
               ' three tab-separated fields ending in the title.
               Assert.Equal({"UMP!", "Tones" & vbTab & "Test" & vbTab & "a440.mp3", "Tones" & vbTab & "Test" & vbTab & "c262.mp3"}, File.ReadAllLines(upl))
               ' Save writes the queue again under the name it was saved as.
               ShowQueue(pl, 1)
               Pick(pl, "menuNowPlayingMoveUp_Click")
               ' Save rewrites the same file without asking for a name, so the file now follows
               ' the queue's new order.
               AnswerMessageBoxes(DialogResult.OK, Sub() Pick(pl, "menuNowPlayingSave_Click"))
               Assert.Equal({"UMP!", "Tones" & vbTab & "Test" & vbTab & "c262.mp3", "Tones" & vbTab & "Test" & vbTab & "a440.mp3"}, File.ReadAllLines(upl))
           End Sub)
    End Sub

    <Fact>
    Public Sub TheMainButtonsFollowTheQueueAndNextAndPrevMoveThroughIt()
        Ui(Sub()
               Dim main As Object = DefaultForm("frmMain")
               ' The buttons string shows "<" when Prev is enabled, "P" when Play is, ">" when
               ' Next is, and "-" for each disabled button.
               Dim buttons = Function() String.Concat(If(PlayCtl(main, "btnPrev").Enabled, "<", "-"), If(main.btnPlay.Enabled, "P", "-"), If(PlayCtl(main, "btnNext").Enabled, ">", "-"))
               Dim tick = Sub() CallPrivate(main, "tEnabler_Tick", main, EventArgs.Empty)
               gNowPlaying.Clear()
               tick()
               Assert.Equal("---", buttons())
               Assert.Equal(-1, PlayIndex())
               Queue("a440.mp3")
               gNowPlaying(0).IsLoaded = False
               tick()
               ' A single song that is not loaded leaves Play disabled.
               Assert.Equal("---", buttons())
               gNowPlaying(0).IsLoaded = True
               tick()
               Assert.Equal("-P-", buttons())
               Queue("a440.mp3", "c262.mp3", "e330.mp3")
               tick()
               Assert.Equal("-P>", buttons())
               gOKToPlay = True
               CallPrivate(main, "btnNext_Click", main, EventArgs.Empty)
               ' Next sets PlayIndex to 1 at once, before the song has started.
               Assert.Equal(1, PlayIndex())
               Assert.True(PumpUntil(Function() Playing() AndAlso PlayingTitle() = "c262.mp3", 5), "Next")
               tick()
               ' On the middle song both Prev and Next are enabled, and on the last song Next is
               ' disabled.
               Assert.Equal("<P>", buttons())
               CallPrivate(main, "btnNext_Click", main, EventArgs.Empty)
               Assert.True(PumpUntil(Function() Playing() AndAlso PlayingTitle() = "e330.mp3", 5), "Next")
               tick()
               Assert.Equal("<P-", buttons())
               CallPrivate(main, "btnPrev_Click", main, EventArgs.Empty)
               Assert.True(PumpUntil(Function() Playing() AndAlso PlayingTitle() = "c262.mp3", 5), "Prev")
               Assert.Equal(1, PlayIndex())
           End Sub)
    End Sub

End Class
