' Runs a media player window that plays MP3 tracks from the shared gNowPlaying queue through
' NAudio, while background workers download tracks and update newsgroup data. Several WinForms
' timers cooperate through shared globals and btnPlay.Tag, which holds the index of the current
' track (-1 when the queue is empty). tDownloader fetches unloaded tracks near that index,
' tIsLoadedControl unloads those further away, tPlayControl starts a loaded track when
' gPlayFromStart, gPlayerChanged or the end of a track calls for it, and tInterval and tEnabler
' keep the slider, time display and buttons in step with the player. Button handlers mostly set
' flags and move the index, and the timers then act on them. The Shown handler will not enable the
' controls until provider settings, an NNTP connection test and a store locale have all passed,
' and it ends the program if the user declines any of them.
Imports System.Threading
Imports System.ServiceModel
Imports System.ComponentModel
Imports UMP.Amazon.ECS
Imports System.Net
Imports System.IO
Imports NAudio.Wave
Imports ProgBar
Public Class frmMain

    Private WithEvents frm As System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by both the position slider and the volume slider: while either is held down,
    ''' tInterval_Tick stops moving the position slider, so it does not jump away from where the
    ''' user is dragging.
    ''' </summary>
    Dim tMouseDown As Boolean
    ''' <summary>
    ''' Artist, title and album of the track last started by tPlayControl_Tick, read by the marquee,
    ''' the info button and btnInfo_Click. The local variables named lEntry in tDownloader_Tick and
    ''' tIsLoadedControl_Tick hide this field.
    ''' </summary>
    Dim lEntry As New UMPPlayList
    Dim myToolTip As New ToolTip

#Region "Form Code"
    ''' <summary>
    ''' Resets the playback flags, loads preferences, restores the saved window position, sets up
    ''' the overlay labels and tooltips, and queries the shopping cart before the form is shown.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.AppStarting

        'Begin initializing of loaded form
        gNowPlaying.Clear()
        gPlayFromStart = False
        gPlayerChanged = False
        gUpdateApplied = False

        DataAccess.LoadPrefsFromRegistry()

        Dim DBValid As Boolean
        DBValid = fValidateDB()


        ' A negative saved coordinate on either axis leaves the start position set in the
        ' designer; only when both are at least 0 is the window placed at the saved point.
        If (gPrefs.MainX > -1 And gPrefs.MainY > -1) Then
            Me.StartPosition = Windows.Forms.FormStartPosition.Manual
            Me.Location = New Point(gPrefs.MainX, gPrefs.MainY)
        End If

        gPrefs.Reverse = False

        tMouseDown = False
        Me.BackgroundImage = My.Resources.NoImage


        ' The cart button stays hidden until something sets this flag to False, because
        ' tEnabler_Tick reads it on every tick.
        gCartIsEmpty = True

        Dim myCart As New AmazonCart

        Dim cartResults As CartGetResponse
        cartResults = myCart.GetCart
        lblDisplayTime.Text = ""
        lblMarquee.Text = ""
        ' An alpha of 65 makes the label backgrounds a translucent black over the album art
        ' background image.
        lblMarquee.BackColor = Color.FromArgb(65, Color.Black)
        lblDisplayTime.BackColor = Color.FromArgb(65, Color.Black)
        myToolTip.UseFading = True
        myToolTip.SetToolTip(btnNext, "Skip To Next Track")
        myToolTip.SetToolTip(btnStop, "Stop")
        myToolTip.SetToolTip(btnPrev, "Skip To Previous Track")
        myToolTip.SetToolTip(btnPlaylist, "Show Media Library")
        myToolTip.SetToolTip(btnInfo, "See Album Information For Currently Playing Song")
        myToolTip.SetToolTip(btnConfig, "Configuration Preferences")
        myToolTip.SetToolTip(btnCart, "View Items You've Put In Your Shopping Cart")
        myToolTip.SetToolTip(btnRepeat, "Turn Playback Repeat On")
    End Sub

    ''' <summary>
    ''' The player is closed before the connections so that no playback object is still in use while
    ''' the program shuts down; each connection is closed only if it is open, so a connection that
    ''' never opened is skipped.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseWavePlayer()
        DataAccess.SavePrefsToRegistry()
        If (cnConn.State = ConnectionState.Open) Then cnConn.Close()
        If (cnConfig.State = ConnectionState.Open) Then cnConfig.Close()
        If (cnParts.State = ConnectionState.Open) Then cnParts.Close()
    End Sub

#End Region

#Region "Form Mouse Enter / Leave / Move Events"
    ''' <summary>
    ''' timHide hides the button panels when it fires, so entering the form stops the countdown.
    ''' </summary>
    Private Sub frmMain_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        timHide.Enabled = False
    End Sub
    ''' <summary>
    ''' Turning the timer off and on again restarts its full interval, so the panels stay visible
    ''' for one whole interval after the pointer leaves.
    ''' </summary>
    Private Sub frmMain_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        timHide.Enabled = False
        timHide.Enabled = True
    End Sub
    ''' <summary>
    ''' Any movement over the form shows both panels again and cancels a pending hide.
    ''' </summary>
    Private Sub frmMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        timHide.Enabled = False
        pnlButtons.Visible = True
        pnlControlButtons.Visible = True
    End Sub
    ''' <summary>
    ''' Only the Normal state is stored, so the coordinates of a minimised or maximised window never
    ''' become the saved start position.
    ''' </summary>
    Private Sub frmMain_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Move
        If (Me.WindowState = FormWindowState.Normal) Then gPrefs.MainX = Me.Location.X : gPrefs.MainY = Me.Location.Y
    End Sub
#End Region

#Region "Play Timer"
    ''' <summary>
    ''' Updates the position slider and elapsed time while a track plays, and stops the player once
    ''' the stream has been read to its end; that Stopped state is what tPlayControl_Tick treats as
    ''' the cue to start the next track.
    ''' </summary>
    Public Sub tInterval_Tick(sender As System.Object, e As System.EventArgs) Handles tInterval.Tick
        Dim ts As TimeSpan

        If (Not wavePlayer Is Nothing) Then
            If (wavePlayer.PlaybackState = PlaybackState.Playing) Then
                ts = mainOutputStream.CurrentTime


                ' Reaching the end of the stream stops the player here instead of waiting for the
                ' device; the slider goes back to 0 at the same time.
                If mainOutputStream.Position >= mainOutputStream.Length Then
                    If (Not wavePlayer Is Nothing) Then
                        wavePlayer.[Stop]()
                    End If
                    tbPosition2.Value = 0
                Else
                    If tMouseDown = False Then
                        ' CInt rounds the seconds to the nearest whole number, so 12.6 seconds
                        ' puts the slider at 13.
                        tbPosition2.Value = CInt(ts.TotalSeconds)
                    End If
                End If


                ' When gTimeDisplayStyle is True this timer leaves the label untouched.
                If Not gTimeDisplayStyle Then
                    Dim dspMin As Integer = 0
                    ' Whole minutes come from the text before the decimal point, so 75 seconds
                    ' shows 01:15. Minutes do not wrap at an hour, so 3665 seconds shows 61:05.
                    ' Where the separator is not a point, the minutes are cut the same way.
                    If (InStr(ts.TotalMinutes.ToString, ".") > 0) Then
                        dspMin = CInt(Strings.Left(ts.TotalMinutes.ToString, InStr(ts.TotalMinutes.ToString, ".")))
                    Else
                        dspMin = CInt(Fix(ts.TotalMinutes))
                    End If
                    lblDisplayTime.Text = String.Format("{0:00}:{1:00}", dspMin, ts.Seconds)
                End If
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Formats milliseconds as mm:ss by building a DateTime from ticks. Negative input gives 00:00,
    ''' and minutes wrap at the hour, so 3,725,000 ms (62 minutes 5 seconds) gives 02:05.
    ''' </summary>
    Private Function GetTime(ms As Integer) As [String]
        If ms < 0 Then ms = 0
        Dim dt As New DateTime(ms * TimeSpan.TicksPerMillisecond)
        Return dt.ToString("mm:ss")
    End Function

#Region "Playback Begin Timer"
    ''' <summary>
    ''' Starts playback of a loaded track when one of three cases applies: gPlayFromStart plays
    ''' queue entry 0, gPlayerChanged plays the entry at btnPlay.Tag, and otherwise a stopped player
    ''' moves on to Tag + 1 if btnNext is enabled. If the chosen entry is not loaded yet, nothing
    ''' happens and the same case is tried again on the next tick, once tDownloader has filled the
    ''' stream.
    ''' </summary>
    Private Sub tPlayControl_Tick(sender As System.Object, e As System.EventArgs) Handles tPlayControl.Tick
        Dim pEntry As UMPPlayList
        Dim bImage As Bitmap
        Dim bStream As MemoryStream

        ' An empty queue has no entry to read, and the Item calls below would fail.
        If gNowPlaying.Count = 0 Then Exit Sub

        ' With no change requested, a playing or paused track is left alone. With a change
        ' requested, a stopped player still needs gOKToPlay, which btnStop_Click clears so that a
        ' user stop is not followed by the next track.
        If gPlayerChanged = False Then
            If (Not wavePlayer Is Nothing) Then
                If (wavePlayer.PlaybackState = PlaybackState.Playing Or wavePlayer.PlaybackState = PlaybackState.Paused) Then
                    Exit Sub
                End If
            End If
        Else
            If (Not wavePlayer Is Nothing) Then
                If (wavePlayer.PlaybackState = PlaybackState.Stopped) Then
                    If gOKToPlay = False Then Exit Sub
                End If
            End If
        End If


        ' Every case below needs gOKToPlay; btnPlay_Click sets it and btnStop_Click clears it.
        If gOKToPlay Then
        Else
            Exit Sub
        End If

        'Play start of program
        If gPlayFromStart Then
            ' Tag is reset to 0 so that the buttons, the downloader and the unloader all work
            ' around the first entry.
            pEntry = gNowPlaying.Item(0)
            btnPlay.Tag = 0
            ' IsLoaded means the entry's StreamData has been filled; an entry that is not loaded
            ' falls through and is tried again on the next tick.
            If pEntry.IsLoaded Then
                tPlayControl.Enabled = False
                gPlayFromStart = False
                gPlayerChanged = False        'Player has stopped
                ' tInterval reads mainOutputStream, which CreateWavePlayer closes and sets to
                ' Nothing, so the display timer is stopped until the new stream is in place.
                tInterval.Enabled = False

                ' The cover lookup uses check-only mode, so starting a track never waits on a web
                ' search; an empty result shows the built-in placeholder instead.
                FlushMemory()
                If FindImage(pEntry, True) <> "" Then
                    bImage = New Bitmap(FindImage(pEntry, True).Replace("\"c, Path.DirectorySeparatorChar))
                    Me.BackgroundImage.Dispose()
                    Me.BackgroundImage = bImage
                Else
                    Me.BackgroundImage = My.Resources.NoImage
                End If

                ' GetBuffer exposes the whole backing array of the entry's stream, so the reader
                ' sees the downloaded bytes without copying them into a new array.
                bStream = New MemoryStream(pEntry.StreamData.GetBuffer())
                CreateWavePlayer()
                ' CreateInputStream must run before the tooltip line because it is what writes the
                ' new duration into lblDuration.Text.
                mainOutputStream = CreateInputStream(bStream)
                tbPosition2.MaxValue = mainOutputStream.TotalTime.TotalSeconds()
                myToolTip.SetToolTip(lblDisplayTime, lblDuration.Text)
                wavePlayer.Init(mainOutputStream)
                wavePlayer.Play()

                lEntry.Artist = pEntry.Artist
                lEntry.SongTitle = pEntry.SongTitle
                lEntry.Album = pEntry.Album

                ' Both timers come back on only after Play, so the next tick sees the Playing
                ' state and leaves this track alone.
                tInterval.Enabled = True
                tPlayControl.Enabled = True
                Exit Sub
            End If
            'Play change began
        ElseIf gPlayerChanged = True Then
            ' btnPlay.Tag has already been moved by btnNext_Click, btnPrev_Click or set by
            ' btnPlay_Click, so this branch plays that index as it is.
            pEntry = gNowPlaying.Item(CInt(btnPlay.Tag))

            If pEntry.IsLoaded Then
                tPlayControl.Enabled = False
                gPlayerChanged = False        'Player has stopped
                tInterval.Enabled = False


                FlushMemory()
                If FindImage(pEntry, True) <> "" Then
                    bImage = New Bitmap(FindImage(pEntry, True).Replace("\"c, Path.DirectorySeparatorChar))
                    Me.BackgroundImage.Dispose()
                    Me.BackgroundImage = bImage
                Else
                    Me.BackgroundImage = My.Resources.NoImage
                End If

                bStream = New MemoryStream(pEntry.StreamData.GetBuffer())
                CreateWavePlayer()
                mainOutputStream = CreateInputStream(bStream)
                tbPosition2.MaxValue = mainOutputStream.TotalTime.TotalSeconds()
                myToolTip.SetToolTip(lblDisplayTime, lblDuration.Text)
                wavePlayer.Init(mainOutputStream)
                wavePlayer.Play()

                lEntry.Artist = pEntry.Artist
                lEntry.SongTitle = pEntry.SongTitle
                lEntry.Album = pEntry.Album

                tInterval.Enabled = True
                tPlayControl.Enabled = True
                Exit Sub
            End If

        Else
            'Play next song if already playing
            If btnNext.Enabled = True Then
                ' This is the automatic move to the next track after tInterval_Tick has stopped a
                ' finished one. btnNext is enabled only when tEnabler_Tick found an entry after
                ' the current one, which keeps Tag + 1 inside the list.
                pEntry = gNowPlaying.Item(btnPlay.Tag + 1)
                If pEntry.IsLoaded Then
                    tPlayControl.Enabled = False
                    ' Tag is advanced only once the next entry is loaded, so a track that is still
                    ' downloading leaves the index on the finished track until a later tick.
                    btnPlay.Tag += 1
                    tInterval.Enabled = False

                    FlushMemory()
                    If FindImage(pEntry, True) <> "" Then
                        bImage = New Bitmap(FindImage(pEntry, True).Replace("\"c, Path.DirectorySeparatorChar))
                        Me.BackgroundImage.Dispose()
                        Me.BackgroundImage = bImage
                    Else
                        Me.BackgroundImage = My.Resources.NoImage
                    End If

                    bStream = New MemoryStream(pEntry.StreamData.GetBuffer())

                    CreateWavePlayer()
                    mainOutputStream = CreateInputStream(bStream)
                    tbPosition2.MaxValue = mainOutputStream.TotalTime.TotalSeconds()
                    myToolTip.SetToolTip(lblDisplayTime, lblDuration.Text)
                    wavePlayer.Init(mainOutputStream)
                    wavePlayer.Play()

                    lEntry.Artist = pEntry.Artist
                    lEntry.SongTitle = pEntry.SongTitle
                    lEntry.Album = pEntry.Album

                    tInterval.Enabled = True
                    tPlayControl.Enabled = True
                    Exit Sub
                End If
            End If
        End If
    End Sub
#End Region

#Region "Button Positioner Begin Timer"
    ''' <summary>
    ''' Sets the look and enabled state of the playback buttons and sliders from the player state
    ''' and the queue length, and keeps btnPlay.Tag in range: -1 for an empty queue and 0 for a
    ''' queue of one.
    ''' </summary>
    Private Sub tEnabler_Tick(sender As System.Object, e As System.EventArgs) Handles tEnabler.Tick
        If (Not wavePlayer Is Nothing) Then
            Select Case (wavePlayer.PlaybackState)
                Case PlaybackState.Paused
                    tbPosition2.Enabled = True
                    btnPlay.Image = My.Resources.media_play
                    btnStop.Image = My.Resources.media_stop
                    myToolTip.SetToolTip(btnPlay, "Play")
                    btnStop.Enabled = True
                Case PlaybackState.Stopped
                    btnPlay.Image = My.Resources.media_play
                    btnStop.Image = My.Resources.media_stop_dis
                    tbPosition2.Value = 0
                    tbPosition2.Enabled = False
                    myToolTip.SetToolTip(btnPlay, "Play")
                    btnStop.Enabled = False
                Case PlaybackState.Playing
                    tbPosition2.Enabled = True
                    btnPlay.Image = My.Resources.media_pause48
                    btnStop.Image = My.Resources.media_stop
                    myToolTip.SetToolTip(btnPlay, "Pause")
                    btnStop.Enabled = True
            End Select
        Else
            ' With no player object the slider and stop button are disabled, and play looks active
            ' only if something is queued.
            If gNowPlaying.Count = 0 Then
                btnPlay.Image = My.Resources.media_play_dis
            Else
                btnPlay.Image = My.Resources.media_play
            End If
            btnStop.Image = My.Resources.media_stop_dis
            tbPosition2.Enabled = False
            btnStop.Enabled = False
            tbPosition2.Value = 0
        End If


        If gCartIsEmpty Then
            btnCart.Visible = False
        Else
            btnCart.Visible = True
        End If


        Dim NowPlayingCount As Integer
        NowPlayingCount = gNowPlaying.Count
        Dim pEntry As UMPPlayList
        ' With two or more entries, Tag picks which neighbours exist. Example with 3 entries: Tag
        ' 0 enables only Next, Tag 1 enables both because 2 > 1, and Tag 2 enables only Prev. Tag
        ' -1 leaves the buttons as they are.
        Select Case NowPlayingCount
            Case Is < 1
                btnNext.Enabled = False
                btnNext.Image = My.Resources.media_next_dis
                btnPrev.Enabled = False
                btnPrev.Image = My.Resources.media_prev_dis
                btnPlay.Enabled = False
                btnPlay.Tag = -1
                btnInfo.Visible = False
            Case 1
                ' The info button appears only after some track has been started, because
                ' lEntry.Artist is filled only by tPlayControl_Tick.
                If Not lEntry.Artist Is Nothing Then
                    btnInfo.Visible = True
                End If
                btnNext.Enabled = False
                btnNext.Image = My.Resources.media_next_dis
                btnPrev.Enabled = False
                btnPrev.Image = My.Resources.media_prev_dis
                pEntry = gNowPlaying.Item(0)
                If pEntry.IsLoaded Then
                    btnPlay.Enabled = True
                Else
                    btnPlay.Enabled = False
                End If
                btnPlay.Tag = 0

            Case Else
                If Not lEntry.Artist Is Nothing Then
                    btnInfo.Visible = True
                End If
                Select Case btnPlay.Tag
                    Case 0
                        pEntry = gNowPlaying.Item(btnPlay.Tag + 1)

                        myToolTip.SetToolTip(btnNext, "Skip To [" & pEntry.Artist & " / " & pEntry.SongTitle & "]")
                        btnNext.Enabled = True
                        btnNext.Image = My.Resources.media_next
                        btnPrev.Enabled = False
                        btnPrev.Image = My.Resources.media_prev_dis
                        btnPlay.Enabled = True
                    Case -1
                    Case Else
                        btnPlay.Enabled = True
                        ' Count - 1 is the last index, so this test is true only when an entry
                        ' exists after the current one; the tooltips then name the neighbouring
                        ' entries.
                        If gNowPlaying.Count - 1 > btnPlay.Tag Then
                            pEntry = gNowPlaying.Item(btnPlay.Tag - 1)
                            myToolTip.SetToolTip(btnPrev, "Skip To [" & pEntry.Artist & " / " & pEntry.SongTitle & "]")
                            btnPrev.Enabled = True
                            btnPrev.Image = My.Resources.media_prev
                            pEntry = gNowPlaying.Item(btnPlay.Tag + 1)
                            myToolTip.SetToolTip(btnNext, "Skip To [" & pEntry.Artist & " / " & pEntry.SongTitle & "]")
                            btnNext.Enabled = True
                            btnNext.Image = My.Resources.media_next
                        Else
                            pEntry = gNowPlaying.Item(btnPlay.Tag - 1)
                            myToolTip.SetToolTip(btnPrev, "Skip To [" & pEntry.Artist & " / " & pEntry.SongTitle & "]")
                            btnPrev.Enabled = True
                            btnPrev.Image = My.Resources.media_prev
                            btnNext.Enabled = False
                            btnNext.Image = My.Resources.media_next_dis
                        End If
                End Select
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Returns the path of the cached cover for the entry's artist and album, or "" when there is
    ''' none. With oCheckOnly, only the disk cache is checked. Otherwise each regional web service
    ''' is searched in turn, and a found or default image is written to the cache; a found image
    ''' whose download fails is not, and "" is returned.
    ''' </summary>
    Private Function FindImage(ByVal oEntry As UMPPlayList, ByVal oCheckOnly As Boolean) As String
        ' Hosts are stored at indexes 1 to 6 to match the For loop below; index 0 is not used.
        Dim GetImageTries(6) As String
        Dim strAlbumImage As String
        strAlbumImage = ""
        Dim amazonLocale As String
        Dim iTry As Integer
        Dim strArtist As String
        Dim strAlbum As String
        Dim MySearchResults As ItemSearchResponse
        strArtist = oEntry.Artist
        strAlbum = oEntry.Album
        FindImage = ""


        ' The cache key is the cleaned artist and album joined by " - " with a .jpg extension,
        ' under an images folder beside the program. Any file already there, including a saved
        ' placeholder, ends the lookup with no web call.
        If (File.Exists(Application.StartupPath & "\images\" & _
             ValidateFilename(oEntry.Artist) & " - " & _
             ValidateFilename(oEntry.Album) & ".jpg") = True) Then
            FindImage = Application.StartupPath & "\images\" & _
             ValidateFilename(oEntry.Artist) & " - " & _
             ValidateFilename(oEntry.Album) & ".jpg"
        Else
            ' Check-only callers get "" here because the return value was set to "" at the start.
            If (oCheckOnly = True) Then
                Exit Function
            End If

            'If the image does not exist for this artist and album, go to amazon and find
            'It, and then save it to the path
            amazonLocale = Strings.Right(gPrefs.Locale, 2)

            ' The last two characters of the locale choose which regional host is asked first; the
            ' other five follow in a fixed order. "om" puts the .com host first, and any suffix
            ' not listed, including that of an empty locale, puts the .co.jp host first.
            Select Case amazonLocale
                Case "om"
                    GetImageTries(1) = "webservices.amazon.com"
                    GetImageTries(2) = "webservices.amazon.co.uk"
                    GetImageTries(3) = "webservices.amazon.fr"
                    GetImageTries(4) = "webservices.amazon.ca"
                    GetImageTries(5) = "webservices.amazon.de"
                    GetImageTries(6) = "webservices.amazon.co.jp"
                Case "uk"
                    GetImageTries(1) = "webservices.amazon.co.uk"
                    GetImageTries(2) = "webservices.amazon.com"
                    GetImageTries(3) = "webservices.amazon.fr"
                    GetImageTries(4) = "webservices.amazon.ca"
                    GetImageTries(5) = "webservices.amazon.de"
                    GetImageTries(6) = "webservices.amazon.co.jp"
                Case "fr"
                    GetImageTries(1) = "webservices.amazon.fr"
                    GetImageTries(2) = "webservices.amazon.com"
                    GetImageTries(3) = "webservices.amazon.co.uk"
                    GetImageTries(4) = "webservices.amazon.ca"
                    GetImageTries(5) = "webservices.amazon.de"
                    GetImageTries(6) = "webservices.amazon.co.jp"
                Case "ca"
                    GetImageTries(1) = "webservices.amazon.ca"
                    GetImageTries(2) = "webservices.amazon.com"
                    GetImageTries(3) = "webservices.amazon.co.uk"
                    GetImageTries(4) = "webservices.amazon.fr"
                    GetImageTries(5) = "webservices.amazon.de"
                    GetImageTries(6) = "webservices.amazon.co.jp"
                Case "de"
                    GetImageTries(1) = "webservices.amazon.de"
                    GetImageTries(2) = "webservices.amazon.com"
                    GetImageTries(3) = "webservices.amazon.co.uk"
                    GetImageTries(4) = "webservices.amazon.fr"
                    GetImageTries(5) = "webservices.amazon.ca"
                    GetImageTries(6) = "webservices.amazon.co.jp"
                Case Else
                    GetImageTries(1) = "webservices.amazon.co.jp"
                    GetImageTries(2) = "webservices.amazon.com"
                    GetImageTries(3) = "webservices.amazon.co.uk"
                    GetImageTries(4) = "webservices.amazon.fr"
                    GetImageTries(5) = "webservices.amazon.ca"
                    GetImageTries(6) = "webservices.amazon.de"
            End Select

            ' The first pass searches all six hosts with the entry's artist. If none returns an
            ' image URL, one more pass searches with the artist "VARIOUS", and the loop then ends
            ' whatever that pass finds.
            Do
                For iTry = 1 To 6
                    Dim myClientBinding As New BasicHttpBinding(BasicHttpSecurityMode.Transport)
                    ' This lifts the size limit on the SOAP reply.
                    myClientBinding.MaxReceivedMessageSize = Integer.MaxValue
                    Dim wsClient As New AWSECommerceServicePortTypeClient(myClientBinding, New System.ServiceModel.EndpointAddress("https://" & GetImageTries(iTry) & "/onca/soap?Service=AWSECommerceService"))
                    ' Each request is signed by an endpoint behaviour built from the global access
                    ' key pair before it is sent.
                    wsClient.ChannelFactory.Endpoint.Behaviors.Add(New UMP.AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))

                    Dim myRequestHolder As New UMP.Amazon.ECS.ItemSearchRequest
                    myRequestHolder.SearchIndex = "Music"
                    ' Both search fields are reduced by MakeKeywords to upper-case keywords with
                    ' filler words removed, which widens the match.
                    myRequestHolder.Artist = MakeKeywords(strArtist, "ARTIST")
                    myRequestHolder.Title = MakeKeywords(strAlbum, "ALBUM")
                    myRequestHolder.MerchantId = "All"
                    myRequestHolder.ResponseGroup = New String() {"Images"}

                    Dim MySearch As New UMP.Amazon.ECS.ItemSearch
                    MySearch.Request = {myRequestHolder}
                    MySearch.AWSAccessKeyId = accessKeyId

                    ' Any failure from one host, such as a timeout or a fault, is swallowed so
                    ' that the next host is tried.
                    Try
                        MySearchResults = wsClient.ItemSearch(MySearch)

                        ' Items are searched in the order returned. The large image URL is taken
                        ' first and the medium one otherwise, and the first item that yields a URL
                        ' stops the search.
                        If MySearchResults.Items.Count > 0 AndAlso MySearchResults.Items(0).Item IsNot Nothing Then
                            For Each oItem As UMP.Amazon.ECS.Item In MySearchResults.Items(0).Item
                                If Not oItem.ImageSets Is Nothing Then
                                    If Not oItem.LargeImage.URL Is Nothing Then
                                        strAlbumImage = oItem.LargeImage.URL
                                    ElseIf Not oItem.MediumImage.URL Is Nothing Then
                                        strAlbumImage = oItem.MediumImage.URL
                                    End If
                                End If
                                If strAlbumImage <> "" Then Exit For
                            Next
                        End If
                    Catch ex As Exception
                    End Try
                    ' Abort releases the client and its channel whether the call worked or not.
                    wsClient.Abort()
                    If strAlbumImage <> "" Then Exit For
                Next
                ' Once strArtist is "VARIOUS", a second miss leaves the loop, so at most twelve
                ' searches are made per call.
                If strAlbumImage = "" And strArtist <> "VARIOUS" Then
                    strArtist = "VARIOUS"
                Else
                    Exit Do
                End If
            Loop


            Dim NewImage As System.Drawing.Image
            Dim MainImage As System.Drawing.Bitmap

            ' A URL found by the search leads to a download; if no search found one, the
            ' placeholder image is cached below instead.
            If strAlbumImage <> "" Then
                Dim MyRequest As HttpWebRequest
                Dim MyResponse As HttpWebResponse

                ' An image URL that answers an error, or a connection that drops, leaves the art
                ' uncached and returns "", so the caller goes on and a later call searches again.
                Try
                    ' The response stream is decoded straight into an Image; any HTTP error or
                    ' decode failure lands in the Catch.
                    MyRequest = CType(WebRequest.Create(strAlbumImage), HttpWebRequest)

                    MyResponse = CType(MyRequest.GetResponse(), HttpWebResponse)

                    NewImage = System.Drawing.Image.FromStream(MyResponse.GetResponseStream())

                    MainImage = CType(NewImage, Bitmap)
                    ' The file type follows the last three letters of the URL; BMP and GIF art is
                    ' saved as JPEG under the .jpg name that the cache check looks for. For any
                    ' other ending nothing is saved and "" is returned, so the art is searched for
                    ' again on a later call.
                    Select Case Strings.Right(strAlbumImage, 3).ToUpper
                        Case "BMP", "JPG", "GIF"
                            FindImage = Application.StartupPath & "\images\" & _
                                ValidateFilename(oEntry.Artist) & " - " & _
                                ValidateFilename(oEntry.Album) & ".jpg"
                            MainImage.Save(FindImage.Replace("\"c, Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
                    End Select

                    ' The image reads from the response stream, so the stream stays open until
                    ' the image has been saved.
                    NewImage.Dispose()
                    MyResponse.Close()
                Catch ex As Exception
                    FindImage = ""
                End Try
            Else
                'no image found, so save the no image picture
                Dim NoArt As System.Drawing.Bitmap = My.Resources.NoImage
                ' Saving the placeholder under the cover's name means later calls find a cached
                ' file and never search again for this artist and album.
                FindImage = Application.StartupPath & "\images\" & _
                           ValidateFilename(oEntry.Artist) & " - " & _
                           ValidateFilename(oEntry.Album) & ".jpg"
                NoArt.Save(FindImage.Replace("\"c, Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
        End If


    End Function

    ''' <summary>
    ''' Turns a title into upper-case search keywords. Any character other than a space, a letter or
    ''' a digit becomes a space, and the words A, BUT, OR, THE, AN and TO are dropped. For "ARTIST",
    ''' the text stops at an "&amp;" after the tenth character, and at an AND once two words have
    ''' been kept. Examples: "Earth Wind and Fire" gives " EARTH WIND", "Simon and Garfunkel" gives
    ''' " SIMON GARFUNKEL", and "AC/DC" gives " AC DC". The result starts with a space.
    ''' </summary>
    Public Shared Function MakeKeywords(ByVal oText As String, ByVal oType As String) As String
        Dim Chars As String
        Chars = " abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim tText As String
        tText = ""
        Dim cText As String = ""
        Dim cWords() As String
        Dim i As Integer
        MakeKeywords = ""


        ' An empty or Nothing text returns "" before any character is read.
        If oText = vbNullString Then Exit Function

        For n As Integer = 1 To oText.Length
            ' The n > 10 test keeps a short name that contains "&" whole; "The Beatles & Friends"
            ' stops at the "&" in position 13 and keeps " BEATLES".
            If (oType = "ARTIST") And (Mid(oText, n, 1) = "&") And (n > 10) Then Exit For
            If Chars.Contains(Mid$(oText, n, 1)) Then
                tText = tText & Mid(oText, n, 1)
            Else
                tText = tText & " "
            End If
        Next


        ' Runs of replaced characters produce empty items in the split, and the length test below
        ' skips them.
        cWords = Split(tText, " ")

        For Each Word As Object In cWords
            Word = Word.ToString.ToUpper
            If Not Word.ToString.Length = 0 Then

                Select Case Word
                    Case "A", "BUT", "OR", "THE", "AN", "TO"

                    ' i counts the keywords kept so far; AND is otherwise always dropped, and for
                    ' an artist it ends the scan only when i is greater than 1.
                    Case "AND"
                        If oType = "ARTIST" And i > 1 Then
                            Exit For
                        End If
                    Case Else
                        cText = cText & " " & Word.ToString
                        i = i + 1
                End Select


            End If
        Next
        MakeKeywords = cText
    End Function
    ''' <summary>
    ''' Counts how many words of the source text appear as whole words in the destination text,
    ''' ignoring case and punctuation. Example: "Abbey Road" against "abbey road (remastered)" gives
    ''' 2. A word repeated in the source is counted each time it appears, and an empty source gives
    ''' 0.
    ''' </summary>
    Private Function FindMatches(oSrcText1 As String, oDestText1 As String) As Integer


        Dim oDestText As String
        Dim srcText1, destText1 As String

        Dim newText1 As String

        newText1 = " "
        FindMatches = 0
        destText1 = " "
        Dim Chars As String
        Chars = " abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"

        Dim srcWords() As String

        srcText1 = oSrcText1.ToUpper
        oDestText = oDestText1.ToUpper

        For n As Integer = 1 To srcText1.Length
            If Chars.Contains(Mid$(srcText1, n, 1)) Then
                newText1 = newText1 & Mid(srcText1, n, 1)
            Else
                newText1 = newText1 & " "
            End If
        Next
        For n As Integer = 1 To oDestText.Length
            If Chars.Contains(Mid$(oDestText, n, 1)) Then
                destText1 = destText1 & Mid(oDestText, n, 1)
            Else
                destText1 = destText1 & " "
            End If
        Next

        ' Padding the cleaned destination with spaces lets the " word " test below match its first
        ' and last words too.
        destText1 = " " & destText1 & " "

        srcWords = Split(newText1, " ")

        For Each Word As Object In srcWords
            If Not Word.ToString.Length = 0 Then
                ' Searching for the word with a space on each side stops "ROAD" from matching
                ' inside "ROADS".
                If destText1.Contains(" " & Word & " ") Then
                    FindMatches = FindMatches + 1
                End If
            End If
        Next
    End Function
#Region "Download Timer"
    ''' <summary>
    ''' Starts at most one background download, chosen in this order: the current track, then the
    ''' next, the one after that, the previous, and the one before that. The timer turns itself off
    ''' when it starts a job, and bgDownloader_RunWorkerCompleted turns it back on, so downloads
    ''' never overlap.
    ''' </summary>
    Private Sub tDownloader_Tick(sender As System.Object, e As System.EventArgs) Handles tDownloader.Tick

        ' A download still running holds gTempEntry, which must not be replaced while the worker
        ' uses it.
        If bgDownloader.IsBusy Then Exit Sub
        If gNowPlaying.Count = 0 Then Exit Sub
        ' Until play from start has been handled, the window is centred on entry 0.
        If gPlayFromStart Then btnPlay.Tag = 0

        Dim rImage As String
        Dim lCurrentPlayIndex As Integer
        Dim lEntry As UMPPlayList

        lCurrentPlayIndex = CInt(btnPlay.Tag)
        rImage = ""

        pgsProgress.TextValue = ""



        'Load Current Track
        If lCurrentPlayIndex > -1 Then

            ' The current track comes first because playback waits on it.
            lEntry = gNowPlaying.Item(lCurrentPlayIndex)

            If lEntry.IsLoaded = False Then
                tDownloader.Enabled = False
                gDownloadCancel = False
                ' The cover is looked up and cached before the download starts, so
                ' tPlayControl_Tick's check-only lookup will find it. This call runs on the UI
                ' thread and can block while it searches the web.
                rImage = FindImage(lEntry, False)

                ' gTempOffset records where the entry sits relative to the current track (here 0),
                ' and gTempPlayIndex records its queue index; bgDownloader_DoWork passes the entry
                ' and offset to the download.
                gTempEntry = New UMPPlayList
                gTempEntry = lEntry
                gTempOffset = 0
                gTempPlayIndex = lCurrentPlayIndex
                pgsProgress.TextValue = "  Loading: " & lEntry.Artist & " / " & lEntry.SongTitle
                bgDownloader.RunWorkerAsync()
                Exit Sub
            End If

            'Get next track
            If gNowPlaying.Count - 1 >= lCurrentPlayIndex + 1 Then
                ' The bounds test keeps the Item call inside the list; for example, with 4 entries
                ' and current index 3, index 4 is skipped.
                lEntry = gNowPlaying.Item(lCurrentPlayIndex + 1)
                If lEntry.IsLoaded = False Then
                    tDownloader.Enabled = False
                    gDownloadCancel = False

                    rImage = FindImage(lEntry, False)

                    gTempEntry = New UMPPlayList
                    gTempEntry = lEntry
                    gTempOffset = 1
                    gTempPlayIndex = lCurrentPlayIndex + 1
                    pgsProgress.TextValue = "  Loading: " & lEntry.Artist & " / " & lEntry.SongTitle
                    bgDownloader.RunWorkerAsync()
                    Exit Sub
                End If
            End If

            'Get second next track
            If gNowPlaying.Count - 1 >= lCurrentPlayIndex + 2 Then
                lEntry = gNowPlaying.Item(lCurrentPlayIndex + 2)
                If lEntry.IsLoaded = False Then
                    tDownloader.Enabled = False
                    gDownloadCancel = False

                    rImage = FindImage(lEntry, False)

                    gTempEntry = New UMPPlayList
                    gTempEntry = lEntry
                    gTempOffset = 2
                    gTempPlayIndex = lCurrentPlayIndex + 2
                    pgsProgress.TextValue = "  Loading: " & lEntry.Artist & " / " & lEntry.SongTitle
                    bgDownloader.RunWorkerAsync()
                    Exit Sub
                End If
            End If

            'Get previous track
            If gNowPlaying.Count - 1 >= lCurrentPlayIndex - 1 And lCurrentPlayIndex - 1 > -1 Then
                ' Both tests are needed: the second keeps index 0 from being followed by -1.
                lEntry = gNowPlaying.Item(lCurrentPlayIndex - 1)

                If lEntry.IsLoaded = False Then
                    tDownloader.Enabled = False
                    gDownloadCancel = False

                    rImage = FindImage(lEntry, False)

                    gTempEntry = New UMPPlayList
                    gTempEntry = lEntry
                    gTempOffset = -1
                    gTempPlayIndex = lCurrentPlayIndex - 1
                    pgsProgress.TextValue = "  Loading: " & lEntry.Artist & " / " & lEntry.SongTitle
                    bgDownloader.RunWorkerAsync()
                    Exit Sub
                End If
            End If

            'Get second previous track
            If gNowPlaying.Count - 1 >= lCurrentPlayIndex - 2 And lCurrentPlayIndex - 2 > -1 Then
                lEntry = gNowPlaying.Item(lCurrentPlayIndex - 2)
                If lEntry.IsLoaded = False Then
                    tDownloader.Enabled = False
                    gDownloadCancel = False
                    rImage = FindImage(lEntry, False)
                    gTempEntry = New UMPPlayList
                    gTempEntry = lEntry
                    gTempOffset = -2
                    gTempPlayIndex = lCurrentPlayIndex - 2
                    pgsProgress.TextValue = "  Loading: " & lEntry.Artist & " / " & lEntry.SongTitle
                    bgDownloader.RunWorkerAsync()
                    Exit Sub
                End If
            End If
        End If
    End Sub

#End Region

#Region "Is Loaded Check - Purge List that is not 'Is Loaded'"
    ''' <summary>
    ''' Shows the time label only while a player exists and is not stopped. It also unloads every
    ''' track more than two places from the current index, which matches the five-entry window
    ''' tDownloader_Tick fills, so at most five streams stay in memory.
    ''' </summary>
    Private Sub tIsLoadedControl_Tick(sender As System.Object, e As System.EventArgs) Handles tIsLoadedControl.Tick
        Dim lEntry As UMPPlayList


        If Not wavePlayer Is Nothing Then
            If wavePlayer.PlaybackState = PlaybackState.Stopped Then
                lblDisplayTime.Visible = False
            Else
                lblDisplayTime.Visible = True
            End If
        Else
            lblDisplayTime.Visible = False
        End If

        If gNowPlaying.Count = 0 Then Exit Sub

        Dim iCtr As Integer
        Dim currentSong As Integer
        currentSong = CInt(btnPlay.Tag)

        If gNowPlaying.Count > 0 Then
            'Intentionally change lEntry to false if not within 2 slots
            For iCtr = 0 To gNowPlaying.Count - 1

                ' Example: with the current index at 5, entries 3 to 7 are kept and all others
                ' lose their stream. With the index at -1 the window is -3 to 1, so only entries 0
                ' and 1 are kept.
                If Not (iCtr >= currentSong - 2 And _
                        iCtr <= currentSong + 2) Then

                    ' Clearing IsLoaded makes tDownloader_Tick fetch the entry again if the window
                    ' moves back over it.
                    lEntry = gNowPlaying.Item(iCtr)
                    If lEntry.IsLoaded = True Then
                        lEntry.IsLoaded = False
                        lEntry.StreamData = Nothing
                        gNowPlaying.Item(iCtr) = lEntry
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#Region "Main Track Bar Events"
    Private Sub tbPosition2_MouseDown(sender As Object, e As MouseEventArgs) Handles tbPosition2.MouseDown
        tMouseDown = True
    End Sub

    Private Sub tbPosition2_MouseEnter(sender As Object, e As EventArgs) Handles tbPosition2.MouseEnter
        ' The slider knob is made larger while the pointer is over the slider and shrunk back to a
        ' dot when it leaves.
        tbPosition2.SliderSize = New Size(8, 8)
    End Sub

    Private Sub tbPosition2_MouseLeave(sender As Object, e As EventArgs) Handles tbPosition2.MouseLeave
        tbPosition2.SliderSize = New Size(1, 1)
    End Sub
    Private Sub tbPosition2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tbPosition2.MouseMove
        timHide.Enabled = False
    End Sub

    ''' <summary>
    ''' The seek happens once, on release, to the whole second the slider shows.
    ''' </summary>
    Private Sub tbPosition2_MouseUp(sender As System.Object, e As MouseEventArgs) Handles tbPosition2.MouseUp
        If Not wavePlayer Is Nothing Then
            mainOutputStream.CurrentTime = TimeSpan.FromSeconds(tbPosition2.Value)
        End If
        tMouseDown = False
    End Sub
#End Region

#Region "Button Click Events"
    ''' <summary>
    ''' Pause and resume act on the player directly. From Stopped, or with no player at all, only
    ''' the flags are set, and tPlayControl_Tick starts the entry at btnPlay.Tag on its next tick
    ''' once that entry is loaded.
    ''' </summary>
    Private Sub btnPlay_Click(sender As System.Object, e As System.EventArgs) Handles btnPlay.Click
        If Not wavePlayer Is Nothing Then
            Select Case wavePlayer.PlaybackState
                Case PlaybackState.Playing
                    wavePlayer.Pause()
                Case PlaybackState.Paused
                    wavePlayer.Play()
                Case PlaybackState.Stopped
                    gPlayerChanged = True
                    gOKToPlay = True
            End Select
        Else
            gPlayerChanged = True
            gOKToPlay = True
        End If
    End Sub

    ''' <summary>
    ''' The index moves now and the track changes on a later tick; tEnabler_Tick disables this
    ''' button on the last entry, which keeps Tag + 1 inside the queue.
    ''' </summary>
    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        gPlayFromStart = False
        btnPlay.Tag += 1
        gPlayerChanged = True
    End Sub

    ''' <summary>
    ''' The index moves back now and tPlayControl_Tick plays that entry once it is loaded; the
    ''' button is disabled at index 0.
    ''' </summary>
    Private Sub btnPrev_Click(sender As System.Object, e As System.EventArgs) Handles btnPrev.Click
        btnPlay.Tag -= 1
        gPlayerChanged = True
    End Sub

    ''' <summary>
    ''' Clearing gOKToPlay is what keeps tPlayControl_Tick from treating this stop as the end of a
    ''' track and moving on.
    ''' </summary>
    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        gOKToPlay = False
        tbPosition2.Value = 0

        If Not wavePlayer Is Nothing Then wavePlayer.[Stop]()
        tInterval.Enabled = False
    End Sub
#End Region

    ''' <summary>
    ''' Fires only when no MouseMove on the form or on one of its controls has stopped it within one
    ''' interval.
    ''' </summary>
    Private Sub timHide_Tick(sender As System.Object, e As System.EventArgs) Handles timHide.Tick
        timHide.Enabled = False
        pnlButtons.Visible = False
        pnlControlButtons.Visible = False
    End Sub

    Private Sub tbVol_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tbVol.MouseDown
        tMouseDown = True
    End Sub

    Private Sub tbVol_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tbVol.MouseMove
        timHide.Enabled = False
    End Sub

    ''' <summary>
    ''' The new volume is applied on release, as slider value divided by 100, so 75 gives 0.75. The
    ''' test on mainOutputStream works because CreateInputStream and CloseWavePlayer set and clear
    ''' both streams together.
    ''' </summary>
    Private Sub tbVol_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tbVol.MouseUp
        If Not mainOutputStream Is Nothing Then
            volumeStream.Volume = tbVol.Value / 100
        End If

        tMouseDown = False
    End Sub

    Private Sub pnlButtons_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pnlButtons.MouseMove
        timHide.Enabled = False
    End Sub

    Private Sub btnNext_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnNext.MouseMove
        timHide.Enabled = False
    End Sub

    Private Sub btnPlay_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnPlay.MouseMove
        timHide.Enabled = False
    End Sub

    Private Sub btnPrev_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnPrev.MouseMove
        timHide.Enabled = False
    End Sub

    Private Sub btnStop_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnStop.MouseMove
        timHide.Enabled = False
    End Sub

    ''' <summary>
    ''' While a track is playing or paused, each tick moves the marquee on in the order title,
    ''' artist, album, and then back to the title.
    ''' </summary>
    Private Sub timDisplay_Tick(sender As System.Object, e As System.EventArgs) Handles timDisplay.Tick

        If Not wavePlayer Is Nothing Then
            If wavePlayer.PlaybackState = PlaybackState.Playing Or wavePlayer.PlaybackState = PlaybackState.Paused Then

                gDisplayControl = gDisplayControl + 1
                If (gDisplayControl > 2) Then gDisplayControl = 0

                Select Case gDisplayControl
                    Case 0
                        lblMarquee.Text = lEntry.SongTitle
                    Case 1
                        lblMarquee.Text = lEntry.Artist
                    Case 2
                        lblMarquee.Text = lEntry.Album
                End Select
                lblMarquee.Visible = True
            Else
                ' Setting -1 makes the next tick during playback add 1 and start again at 0, the
                ' song title.
                gDisplayControl = -1
                lblMarquee.Visible = False
            End If
        End If
    End Sub

    Private Sub pnlControlButtons_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pnlControlButtons.MouseMove
        timHide.Enabled = False
    End Sub

    Private Sub btnPlaylist_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnPlaylist.MouseMove
        timHide.Enabled = False
    End Sub

    ''' <summary>
    ''' CanFocus is taken to mean the default Playlist form is already open. An open form is
    ''' restored from minimised and focused; otherwise it is shown.
    ''' </summary>
    Private Sub btnPlaylist_Click(sender As System.Object, e As System.EventArgs) Handles btnPlaylist.Click
        If Playlist.CanFocus Then
            If Playlist.WindowState = FormWindowState.Minimized Then
                Playlist.WindowState = FormWindowState.Normal
            End If
            Playlist.Focus()
        Else
            Playlist.Show()
        End If
    End Sub

    ''' <summary>
    ''' The current track's artist and album are passed to the info form before it is shown or
    ''' focused, so a form that is already open gets the new values too.
    ''' </summary>
    Private Sub btnInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnInfo.Click
        frmInfo.Artist = lEntry.Artist
        frmInfo.Album = lEntry.Album

        If frmInfo.CanFocus Then
            If frmInfo.WindowState = FormWindowState.Minimized Then
                frmInfo.WindowState = FormWindowState.Normal
            End If
            frmInfo.Focus()
        Else
            frmInfo.Show()
        End If

    End Sub

    ''' <summary>
    ''' A new configuration dialog is shown modally and disposed when it closes, unlike the default
    ''' instance used in frmMain_Shown.
    ''' </summary>
    Private Sub btnConfig_Click(sender As System.Object, e As System.EventArgs) Handles btnConfig.Click
        Dim frmNntp As NNTPConfig
        frmNntp = New NNTPConfig
        frmNntp.ShowDialog()
        frmNntp.Dispose()
    End Sub

    Private Sub btnConfig_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnConfig.MouseMove
        timHide.Enabled = False
    End Sub

    Private Sub btnInfo_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnInfo.MouseMove
        timHide.Enabled = False
    End Sub

    Private Sub btnCart_Click(sender As System.Object, e As System.EventArgs) Handles btnCart.Click
        If Cart.CanFocus Then
            Cart.Focus()
        Else
            Cart.Show()
        End If
    End Sub

    Private Sub btnCart_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnCart.MouseMove
        timHide.Enabled = False
    End Sub

    ''' <summary>
    ''' The old player and its streams are always closed first, so only one output device is open at
    ''' a time. 300 is the NAudio DirectSoundOut latency in milliseconds.
    ''' </summary>
    Private Sub CreateWavePlayer()
        CloseWavePlayer()
        wavePlayer = New DirectSoundOut(300)
    End Sub

    ''' <summary>
    ''' Wraps the MP3 bytes in a reader and then a WaveChannel32, which gives the volume control,
    ''' and applies the current slider volume.
    ''' </summary>
    Private Function CreateInputStream(ByVal oStream As MemoryStream) As WaveStream
        Dim readerStream As WaveStream
        Dim oreturn As WaveChannel32

        readerStream = New Mp3FileReader(oStream)
        ' Only the Minutes part of TotalTime is shown, so a 3725-second track shows "2:05" in the
        ' duration label.
        lblDuration.Text = Format(readerStream.TotalTime.Minutes, "#0") & ":" & Format(readerStream.TotalTime.Seconds, "00")

        ' The same WaveChannel32 is returned as the output stream and kept in volumeStream, so
        ' tbVol_MouseUp changes the volume of the stream that is playing.
        oreturn = New WaveChannel32(readerStream)
        volumeStream = oreturn
        volumeStream.Volume = CSng(tbVol.Value / 100)

        Return oreturn
    End Function

    ''' <summary>
    ''' Stops the player, closes and clears both stream fields, and then disposes of the player,
    ''' leaving every playback field set to Nothing for CreateWavePlayer.
    ''' </summary>
    Public Sub CloseWavePlayer()
        If Not wavePlayer Is Nothing Then wavePlayer.[Stop]()
        If Not mainOutputStream Is Nothing Then
            volumeStream.Close()
            volumeStream = Nothing

            ' This one will release the underlying stream.
            mainOutputStream.Close()
            mainOutputStream = Nothing
        End If

        If Not wavePlayer Is Nothing Then
            wavePlayer.Dispose()
            wavePlayer = Nothing
        End If
        ' Blocks the calling thread for 300 ms on every call, including each track change and form
        ' close.
        Thread.Sleep(300)
    End Sub

    ''' <summary>
    ''' Runs the startup checks with the panels disabled, then loads newsgroup data and schedules
    ''' the first update check.
    ''' </summary>
    Private Sub frmMain_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.WaitCursor
        Dim Msg As String
        Dim dls As Downloads
        Msg = ""

        'Block out buttons until config is checked
        pnlButtons.Enabled = False
        pnlControlButtons.Enabled = False

        'Checks if config is set and valid to open.   If valid
        'it populates configuration data - GetConfigData
        GetConfigData()


        'If Config data is not properly entered then allow user
        'to enter them, otherwise, exit program.
        While gConfig.Provider = ""
            ' The loop repeats until the provider is set. Yes opens the configuration dialog and
            ' checks again; No shows a message and ends the process with End.
            Msg = "UMP! Media Player requires premium usenet access." & vbCrLf & vbCrLf
            Msg = Msg & "You must configure UMP! Media Player with your usenet" & vbCrLf
            Msg = Msg & "account information. If you do not have a usenet" & vbCrLf
            Msg = Msg & "provider we provide a link to help you select one." & vbCrLf & vbCrLf
            Msg = Msg & "Do you want to continue?"

            If (MsgBox(Msg, vbYesNo Or vbQuestion, "Usenet Access Required") = vbYes) Then
                NNTPConfig.ShowDialog()
            Else
                Msg = "UMP! Media Player requires premium usenet access." & vbCrLf & vbCrLf
                Msg = Msg & "When you are ready to use UMP! Media Player you can" & vbCrLf
                Msg = Msg & "re-run UMP! Media Player and configure your usenet" & vbCrLf
                Msg = Msg & "account information." & vbCrLf & vbCrLf
                Msg = Msg & "Exiting..."
                MsgBox(Msg, vbInformation, "Exiting UMP! Media Player")
                End
            End If
        End While

        'Now that config data is filled the the user account can be tested.
        'If it fails connections then they can proceed, fix and retry.
        'If they dont fix then end program        
        While NNTPConfig.TestNNTP() = False
            ' TestNNTP is called again after each dialog, so the loop exits only on a successful
            ' connection.
            Msg = "UMP! Media Player has attempted to connect with the" & vbCrLf
            Msg = Msg & "information you supplied but was unable to connect." & vbCrLf & vbCrLf
            Msg = Msg & "Note: If the information you provided is correct" & vbCrLf
            Msg = Msg & "and you still cannot connect, it may be an issue" & vbCrLf
            Msg = Msg & "related to your Antivirus or Firewall software." & vbCrLf & vbCrLf
            Msg = Msg & "Please make corrections and try again."

            If (MsgBox(Msg, vbQuestion Or vbYesNo Or vbCritical, "Connection To Usenet Unsuccessfull!") = vbYes) Then
                NNTPConfig.ShowDialog()
            Else
                Msg = "UMP! Media Player requires premium usenet access." & vbCrLf & vbCrLf
                Msg = Msg & "UMP! Media Player could not connect to the usenet" & vbCrLf
                Msg = Msg & "provider you have set up and you have chosen not" & vbCrLf
                Msg = Msg & "to make corrections." & vbCrLf & vbCrLf
                Msg = Msg & "Exiting..."
                MsgBox(Msg, vbInformation, "Exiting UMP! Media Player")
                End
            End If
        End While


        'Lastly calculate amazon locale, they need to pick one that works for them
        While gPrefs.Locale = ""
            ' The locale read by FindImage must be non-empty before the controls are enabled.
            Msg = "UMP! Media Player lets you purchase the music you" & vbCrLf
            Msg = Msg & "listen to from Amazon." & vbCrLf & vbCrLf
            Msg = Msg & "UMP! Media Player needs you to select the Amazon" & vbCrLf
            Msg = Msg & "locale you would buy from or the closest locale" & vbCrLf
            Msg = Msg & "for your region." & vbCrLf & vbCrLf
            Msg = Msg & "Do you to continue and select your locale?"

            If (MsgBox(Msg, vbYesNo Or vbQuestion, "Amazon Locale Required") = vbYes) Then
                NNTPConfig.ShowDialog()
            Else
                Msg = "You have chosen to not select an Amazon locale." & vbCrLf & vbCrLf
                Msg = Msg & "Exiting..."
                MsgBox(Msg, vbInformation, "Exiting UMP! Media Player")
                End
            End If
        End While
        '/If got this far then all config data is present and available

        pnlButtons.Enabled = True
        ' Reached only when all three checks have passed.
        pnlControlButtons.Enabled = True

        'Get latest data from the usenet
        FillNewsGroupList()

        ' UpdateNewsgroupData runs on the UI thread here, and the cursor stays as the wait cursor
        ' until it returns.
        dls = New Downloads
        dls.UpdateNewsgroupData()
        dls = Nothing

        Me.Cursor = Cursors.Arrow
        ' The first update check runs half a second after startup; timUpdate_Tick then sets the
        ' hourly interval.
        timUpdate.Interval = 500
        timUpdate.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is off while bgUpdater runs and bgUpdater_RunWorkerCompleted turns it back on, so
    ''' checks never overlap and each one comes an hour after the previous one finished.
    ''' </summary>
    Private Sub timUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles timUpdate.Tick
        timUpdate.Enabled = False
        ' 60000 * 60 is 3,600,000 ms, which fits in the Integer interval.
        timUpdate.Interval = 60000 * 60 'Do a new check every hour
        bgUpdater.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on a background thread, so CheckUpdates must not touch the form's controls.
    ''' </summary>
    Private Sub bgUpdater_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgUpdater.DoWork
        Dim MyUpdater As UpdateData
        MyUpdater = New UpdateData
        MyUpdater.CheckUpdates()
        MyUpdater = Nothing

    End Sub

    Private Sub bgUpdater_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgUpdater.RunWorkerCompleted
        timUpdate.Enabled = True
        FlushMemory()
    End Sub

    Private Sub btnRepeat_Click(sender As System.Object, e As System.EventArgs) Handles btnRepeat.Click

    End Sub


    'Fill gTempEntry with the stream to play
    Private Sub bgDownloader_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgDownloader.DoWork

        ' The worker is passed in so that DownloadToStream can report progress, which arrives in
        ' bgDownloader_ProgressChanged on the UI thread.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim MyDownloader As Downloads
        MyDownloader = New Downloads
        ' gTempEntry and gTempOffset were set by tDownloader_Tick just before RunWorkerAsync, and
        ' tDownloader stays disabled until this job completes.
        MyDownloader.DownloadToStream(gTempEntry, gTempOffset, worker)
        MyDownloader = Nothing
    End Sub

    Private Sub bgDownloader_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgDownloader.ProgressChanged
        ' Negative values are used as commands: exactly -10000 hides the bar, and any other
        ' negative N restarts it with Min 1 and Max |N| + 1. For example, -50 gives a range of 1
        ' to 51 starting at 1. Values of 0 or more set the position.
        If e.ProgressPercentage < 0 Then
            If e.ProgressPercentage = -10000 Then
                pgsProgress.Visible = False
            Else
                pgsProgress.Min = 1
                pgsProgress.Max = Math.Abs(e.ProgressPercentage) + 1
                pgsProgress.Value = 1
                pgsProgress.ResetBar(True)
                pgsProgress.Visible = True
            End If
        Else
            pgsProgress.Value = e.ProgressPercentage
        End If

    End Sub

    Private Sub bgDownloader_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgDownloader.RunWorkerCompleted
        ' Clearing the flag here limits a cancel to the download that has just ended.
        If gDownloadCancel = True Then
            gDownloadCancel = False
            tDownloader.Enabled = True
            Exit Sub
        End If
        ' gTempEntry is the queue's own entry, filled in place, so nothing is put back: a queue
        ' moved, cleared or replaced meanwhile stays as it is. A cancelled download leaves the list
        ' untouched too; both paths re-enable the download timer.
        tDownloader.Enabled = True
    End Sub

End Class
