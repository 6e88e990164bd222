''' <summary>
''' The places of the main and library windows, the library window's maximised state, the volume,
''' the locale and the favourites and filters check boxes are saved to the registry when the main
''' window closes and come back on the next start. Each test leaves the preferences as a first start has them.
''' </summary>
Public Class PreferencesTests
    Implements IDisposable

    Private ReadOnly locale As String = gPrefs.Locale

    Private Shared Function Volume() As Integer
        Return CallByName(GetField(DefaultForm("frmMain"), "_tbVol"), "Value", CallType.Get)
    End Function

    Private Shared Sub CloseMain()
        Dim main = DefaultForm("frmMain")
        CallPrivate(main, "frmMain_FormClosing", main, New FormClosingEventArgs(CloseReason.UserClosing, False))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               DefaultForm("Playlist").Dispose()
               gPrefs.MainX = -1 : gPrefs.MainY = -1
               gPrefs.PlayX = -1 : gPrefs.PlayY = -1 : gPrefs.PlayW = -1 : gPrefs.PlayH = -1
               gPrefs.PlayMax = False : gPrefs.Favs = False : gPrefs.Filter = False
               gPrefs.Locale = locale
               CallByName(GetField(DefaultForm("frmMain"), "_tbVol"), "Value", CallType.Let, 100)
               CloseMain()
           End Sub)
    End Sub

    <Fact>
    Public Sub PlacesVolumeLocaleAndCheckBoxesComeBackOnTheNextStart()
        Dim pl = Fresh()
        Ui(Sub()
               Dim main = DefaultForm("frmMain")
               main.Location = New Point(123, 45)
               pl.Location = New Point(200, 150)
               pl.Size = New Size(700, 500)
               ' What Playlist_Move records for a maximised window. Mono never reports one: Xvfb has no
               ' window manager, and with one WindowState still reads Normal.
               gPrefs.PlayMax = True
               Part(Of CheckBox)(pl, "chkFavorites").Checked = True
               Part(Of CheckBox)(pl, "chkFiltersActive").Checked = True
               CallByName(GetField(main, "_tbVol"), "Value", CallType.Let, 37)
               gPrefs.Locale = "webservices.amazon.co.uk"
               CloseMain()

               gPrefs = New UMP.UMPPrefs With {.Locale = ""}
               CallByName(GetField(main, "_tbVol"), "Value", CallType.Let, 100)
               pl.Dispose()
               CallPrivate(main, "frmMain_Load", main, EventArgs.Empty)
               Assert.Equal(New Point(123, 45), main.Location)
               Assert.Equal(37, Volume())
               Assert.Equal("webservices.amazon.co.uk", gPrefs.Locale)
               pl = DefaultForm("Playlist")
               pl.Show()
               Assert.Equal(New Rectangle(200, 150, 700, 500), pl.RestoreBounds)
               Assert.True(gPrefs.PlayMax)
               Assert.True(Part(Of CheckBox)(pl, "chkFavorites").Checked)
               Assert.True(Part(Of CheckBox)(pl, "chkFiltersActive").Checked)
           End Sub)
    End Sub

    <Fact>
    Public Sub EachLocaleIsSavedAsItsLastTwoLettersAndReadBack()
        Fresh()
        Ui(Sub()
               For Each host In {"webservices.amazon.com", "webservices.amazon.co.uk", "webservices.amazon.de",
                                 "webservices.amazon.fr", "webservices.amazon.ca", "webservices.amazon.co.jp", ""}
                   gPrefs.Locale = host
                   DataAccess.SavePrefsToRegistry()
                   gPrefs.Locale = "none"
                   DataAccess.LoadPrefsFromRegistry()
                   Assert.Equal(host, gPrefs.Locale)
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub ALibraryPlaceLeftOfTheScreenIsNotUsed()
        Dim pl = Fresh()
        Ui(Sub()
               pl.Location = New Point(220, 160)
               pl.Size = New Size(640, 480)
               Assert.Equal({220, 160, 640, 480}, {gPrefs.PlayX, gPrefs.PlayY, gPrefs.PlayW, gPrefs.PlayH})
               gPrefs.PlayX = -300
               pl.Dispose()
               pl = DefaultForm("Playlist")
               pl.Show()
               ' Centred at its own size, as on a first start.
               Dim screen = Windows.Forms.Screen.PrimaryScreen.Bounds
               Assert.Equal(New Point(CInt((screen.Width - pl.Width) / 2), CInt((screen.Height - pl.Height) / 2)), pl.Location)
               Assert.NotEqual(640, pl.Width)
           End Sub)
    End Sub

End Class
