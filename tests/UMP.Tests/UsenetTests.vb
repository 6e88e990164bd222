Imports System.ComponentModel
Imports System.IO

''' <summary>
''' The settings dialog's connection test, the newsgroups at start, the catalog update and the song
''' download, against the usenet stand-in.
''' </summary>
Public Class UsenetTests

    ''' <summary>
    ''' Shared, so the catalog import runs at most once across all tests in this class.
    ''' </summary>
    Private Shared imported As Boolean
    ''' <summary>
    ''' Holds gUpdateApplied as the first import left it, since later checks reset that global.
    ''' </summary>
    Private Shared firstImportApplied As Boolean

    ''' <summary>
    ''' Saves the stand-in's account (or none) as the settings dialog does, runs the body, then puts
    ''' back the settings and locale that were there.
    ''' </summary>
    Private Shared Sub WithAccount(ByVal saved As Boolean, ByVal body As Action)
        ' Snapshots the Configuration rows and the locale, then stores the account from the
        ' environment variables. The finally block restores both snapshots and reloads the
        ' configuration, so each test leaves the settings as it found them.
        EnsureStarted()
        Dim before = Query("UMPConfig", "SELECT * FROM [Configuration]")
        Dim locale = gPrefs.Locale
        Ui(Sub()
               gConfig = New UMP.ConfigData With {.Provider = "127.0.0.1", .Port = NntpPort, .LoginRequired = True,
                   .UserName = Environment.GetEnvironmentVariable("UMP_NNTP_USER"), .Password = Environment.GetEnvironmentVariable("UMP_NNTP_PASSWORD")}
               UMP.DataAccess.UpdateConfigData()
           End Sub)
        ' With saved False, the rows just written are deleted, so the table is empty while the
        ' body runs.
        If Not saved Then Query("UMPConfig", "DELETE FROM [Configuration]")
        Try
            body()
        Finally
            Query("UMPConfig", "DELETE FROM [Configuration]")
            For Each r As DataRow In before.Rows
                ' Each saved row is put back with its six values in column order.
                Query("UMPConfig", "INSERT INTO [Configuration] VALUES (@v, @v, @v, @v, @v, @v)", r.ItemArray)
            Next
            gPrefs.Locale = locale
            ' Reloads the restored settings into the program's globals.
            Ui(Sub() UMP.DataAccess.GetConfigData())
        End Try
    End Sub

    ''' <summary>Runs the catalog update once, with the newsgroup list seeded as at start.</summary>
    Private Shared Sub ImportCatalog()
        ' A later caller reuses the catalog already imported.
        If imported Then Return
        WithAccount(True, Sub() Ui(Sub()
                                       ' The update must finish without showing any message box.
                                       Assert.Empty(AnswerMessageBoxes(DialogResult.OK, Sub()
                                                                                            UMP.DataAccess.FillNewsGroupList()
                                                                                            ' Cleared first, so its value afterwards reflects
                                                                                            ' this check alone.
                                                                                            gUpdateApplied = False
                                                                                            Call New UMP.UpdateData().CheckUpdates()
                                                                                        End Sub))
                                       firstImportApplied = gUpdateApplied
                                   End Sub))
        ' Set only after the import succeeds; if it throws, the next caller tries again.
        imported = True
    End Sub

    Private Shared Function Fixture(ByVal name As String) As Byte()
        ' Fixture files sit four folders above the startup path, under fixtures\nntp.
        Return File.ReadAllBytes(Path.Combine(Application.StartupPath, "..", "..", "..", "..", "fixtures", "nntp", name))
    End Function

    Private Shared Function Ctl(Of T)(ByVal form As Form, ByVal name As String) As T
        ' Controls are read from their backing fields, named with a leading underscore, for
        ' example "_txtServer".
        Return CType(GetField(form, "_" & name), T)
    End Function

    ''' <summary>The settings dialog, shown, with the stand-in's account typed in and a locale chosen.</summary>
    Private Shared Function Dialog(ByVal password As String, ByVal locale As Integer) As Form
        ' Fills the dialog's fields; locale is an index into cboAmazon. Index 3 saves the UK host,
        ' and index 0 is refused as no locale.
        Dim d As New UMP.NNTPConfig
        d.Show()
        Ctl(Of TextBox)(d, "txtServer").Text = "127.0.0.1"
        Ctl(Of TextBox)(d, "txtPort").Text = NntpPort.ToString
        Ctl(Of CheckBox)(d, "chkLoginRequired").Checked = True
        Ctl(Of TextBox)(d, "txtUsername").Text = Environment.GetEnvironmentVariable("UMP_NNTP_USER")
        Ctl(Of TextBox)(d, "txtPassword").Text = password
        Ctl(Of ComboBox)(d, "cboAmazon").SelectedIndex = locale
        Return d
    End Function

    <Fact>
    Public Sub SettingsDialogTestsTheAccountThenSavesIt()
        ' Nothing is stored beforehand, so the values read back after OK must come from the
        ' dialog.
        WithAccount(False, Sub()
                               Ui(Sub()
                                      Dim d = Dialog(Environment.GetEnvironmentVariable("UMP_NNTP_PASSWORD"), 3)
                                      ' A successful connection test and save show no message box.
                                      Assert.Empty(AnswerMessageBoxes(DialogResult.OK, Sub() CallPrivate(d, "btnOK_Click", d, EventArgs.Empty)))
                                      Assert.Equal(DialogResult.OK, d.DialogResult)
                                      d.Dispose()
                                      ' gConfig is cleared so the check below reads what
                                      ' GetConfigData loads from the database, not the object the
                                      ' dialog built.
                                      gConfig = Nothing
                                      UMP.DataAccess.GetConfigData()
                                      Assert.Equal({"127.0.0.1", NntpPort.ToString, "True", Environment.GetEnvironmentVariable("UMP_NNTP_USER"), Environment.GetEnvironmentVariable("UMP_NNTP_PASSWORD")},
                                                   {gConfig.Provider, gConfig.Port.ToString, gConfig.LoginRequired.ToString, gConfig.UserName, gConfig.Password})
                                      Assert.Equal("webservices.amazon.co.uk", gPrefs.Locale)
                                  End Sub)
                           End Sub)
    End Sub

    <Fact>
    Public Sub AFailedConnectionOrNoLocaleKeepsTheSettingsDialogOpen()
        WithAccount(False, Sub()
                               Ui(Sub()
                                      Dim d = Dialog("wrong", 1)
                                      Dim boxes = AnswerMessageBoxes(DialogResult.OK, Sub() CallPrivate(d, "btnOK_Click", d, EventArgs.Empty))
                                      ' Only the part before the first colon is checked; the rest
                                      ' of the message is not asserted.
                                      Assert.Equal("Connection Not Successful!", Assert.Single(boxes).Split(":"c)(0))
                                      Assert.True(d.Visible)
                                      Assert.Equal(DialogResult.None, d.DialogResult)
                                      UMP.DataAccess.GetConfigData()
                                      ' The failed connection test saved nothing, so the reloaded
                                      ' provider is still empty.
                                      Assert.Equal("", gConfig.Provider)

                                      Ctl(Of TextBox)(d, "txtPassword").Text = Environment.GetEnvironmentVariable("UMP_NNTP_PASSWORD")
                                      ' The password is now correct but index 0 is chosen, so the
                                      ' locale check is what stops the save.
                                      Ctl(Of ComboBox)(d, "cboAmazon").SelectedIndex = 0
                                      boxes = AnswerMessageBoxes(DialogResult.OK, Sub() CallPrivate(d, "btnOK_Click", d, EventArgs.Empty))
                                      Assert.Equal("Select An Amazon Locale", Assert.Single(boxes).Split(":"c)(0))
                                      Assert.True(d.Visible)
                                      Assert.Equal(DialogResult.None, d.DialogResult)
                                      ' After the locale message, the dialog switches to the tab
                                      ' at index 1.
                                      Assert.Equal(1, Ctl(Of TabControl)(d, "TabControl1").SelectedIndex)
                                      d.Dispose()
                                  End Sub)
                           End Sub)
    End Sub

    <Fact>
    Public Sub StartSeedsTheNewsgroupsAndKeepsThoseTheServerCarries()
        WithAccount(True, Sub()
                              Ui(Sub()
                                     UMP.DataAccess.FillNewsGroupList()
                                     ' The groups list and gWhere are cleared, so what follows
                                     ' comes only from the two updates below.
                                     gLoadedNewsgroups.Clear()
                                     gWhere = Nothing
                                     ' A first call whose login is refused leaves the groups to the next one, and no group clause.
                                     gConfig.Password = "wrong"
                                     ' The wrong password is saved to the database before
                                     ' UpdateNewsgroupData runs.
                                     UMP.DataAccess.UpdateConfigData()
                                     Call New UMP.Downloads().UpdateNewsgroupData()
                                     ' The refused login leaves gWhere as just the keyword, with
                                     ' no group clause.
                                     Assert.Equal("WHERE ", gWhere)
                                     gConfig.Password = Environment.GetEnvironmentVariable("UMP_NNTP_PASSWORD")
                                     UMP.DataAccess.UpdateConfigData()
                                     Call New UMP.Downloads().UpdateNewsgroupData()
                                 End Sub)
                          End Sub)
        ' Each row becomes "group initialheader", ordered by NGCount.
        Dim groups = Query("UMPParts", "SELECT [NewsGroup], [InitialHeader] FROM [Newsgroups] ORDER BY [NGCount]").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))
        Assert.Equal({"alt.binaries.test.test 303102", "alt.binaries.mp3.complete_cd 3667153", "alt.binaries.sound.mp3.complete_cd 3311162", "alt.binaries.sounds.mp3.complete_cd 181479196"}, groups)
        ' Of the program's own list only the stand-in's three groups, from each one's first article.
        Assert.Equal("WHERE ([Saved] = True) OR (([Headers].[NewsGroup]='alt.binaries.sounds.mp3.complete_cd' AND [Headers].[ArticleNumber] >= 181480001) OR " &
                     "([Headers].[NewsGroup]='alt.binaries.sounds.mp3.jazz' AND [Headers].[ArticleNumber] >= 5200001) OR " &
                     "([Headers].[NewsGroup]='alt.binaries.sounds.mp3.rock' AND [Headers].[ArticleNumber] >= 4100001)) ", gWhere)
    End Sub

    ''' <summary>
    ''' Rows for the two test artists, each joined with "|" and ordered by group and article number,
    ''' so lists from two runs can be compared directly.
    ''' </summary>
    Private Shared Function Songs() As List(Of String)
        Return Query("UMPData", "SELECT [NewsGroup], [ArticleNumber], [Artist], [Album], [SongTitle] FROM [Headers] WHERE [Artist] IN ('The Sine Waves', 'Square Root') ORDER BY [NewsGroup], [ArticleNumber]").
            Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

    ''' <summary>
    ''' GetFileInfo fills p and g by reference; the lambda writes to these captured locals. The
    ''' result is "group parts", for example "alt.binaries.sounds.mp3.rock 4100001,4100002,4100003".
    ''' </summary>
    Private Shared Function Parts(ByVal artist As String, ByVal album As String, ByVal title As String) As String
        Dim p = "", g = ""
        Ui(Sub() UMP.DataAccess.GetFileInfo(New UMP.UMPPlayList With {.Artist = artist, .Album = album, .SongTitle = title}, p, g))
        Return g & " " & p
    End Function

    <Fact>
    Public Sub CatalogUpdateImportsTheCatalogPostOnce()
        ImportCatalog()
        ' Single fails unless the log holds exactly one row. That row must show the post as
        ' processed with LastLine 6.
        Dim log = Assert.Single(Query("UMPParts", "SELECT [NewsGroup], [Filename], [Processed], [LastLine] FROM [UpdateLog]").Rows.Cast(Of DataRow))
        Assert.Equal({"alt.binaries.sounds.mp3.complete_cd", "3F2A9C41-7B0E-4D15-A6C8-0E91B2D47F63", "True", "6"}, log.ItemArray.Select(Function(v) v.ToString))
        ' Snapshot used after the second check to prove nothing was imported twice.
        Dim imported = Songs()
        Assert.Equal({"alt.binaries.sounds.mp3.jazz|5200001|Square Root|Low End|Three Thirty", "alt.binaries.sounds.mp3.jazz|5200003|Square Root|Low End|Lost Track",
                      "alt.binaries.sounds.mp3.jazz|5200005|Square Root|Tone Sampler|High C", "alt.binaries.sounds.mp3.rock|4100001|The Sine Waves|Pure Tones|Four Forty",
                      "alt.binaries.sounds.mp3.rock|4100004|The Sine Waves|Pure Tones|Middle C", "alt.binaries.sounds.mp3.rock|4100006|The Sine Waves|Tone Sampler|Four Forty Again"}, imported)
        Assert.Equal("alt.binaries.sounds.mp3.rock 4100001,4100002,4100003", Parts("The Sine Waves", "Pure Tones", "Four Forty"))
        ' What lights the library window's refresh button (Playlist.timEnableUpdate_Tick).
        Assert.True(firstImportApplied)

        ' The next hour's check finds the post done and the group read up to it.
        WithAccount(True, Sub() Ui(Sub()
                                       gUpdateApplied = False
                                       Call New UMP.UpdateData().CheckUpdates()
                                       ' The second check finds the post already processed and
                                       ' applies no update.
                                       Assert.False(gUpdateApplied)
                                   End Sub))
        ' The same six songs and the same parts are expected, so nothing was added or duplicated.
        Assert.Equal(imported, Songs())
        Assert.Equal("alt.binaries.sounds.mp3.rock 4100001,4100002,4100003", Parts("The Sine Waves", "Pure Tones", "Four Forty"))
    End Sub

    Private Shared Function Play(ByVal artist As String, ByVal album As String, ByVal title As String) As UMP.UMPPlayList
        ImportCatalog()
        Dim entry As New UMP.UMPPlayList With {.Artist = artist, .Album = album, .SongTitle = title}
        ' The download runs with the account stored and the catalog loaded. The entry's StreamData
        ' and flags are filled in place and returned.
        WithAccount(True, Sub() Ui(Sub() Call New UMP.Downloads().DownloadToStream(entry, 0, New BackgroundWorker With {.WorkerReportsProgress = True})))
        Return entry
    End Function

    <Fact>
    Public Sub PlayingASongFetchesAndDecodesItsParts()
        Dim yenc = Play("The Sine Waves", "Pure Tones", "Four Forty")
        Assert.True(yenc.IsLoaded)
        ' The decoded bytes must equal the fixture file exactly.
        Assert.Equal(Fixture("a440.mp3"), yenc.StreamData.ToArray)
        Dim uu = Play("The Sine Waves", "Pure Tones", "Middle C")
        ' A second song from the same album must decode to its own fixture file as well.
        Assert.Equal(Fixture("c262.mp3"), uu.StreamData.ToArray)
    End Sub

    <Fact>
    Public Sub ASongGoneFromTheServerPlaysTheNotAvailableSound()
        Dim gone = Play("Square Root", "Low End", "Lost Track")
        ' Its parts are not on the server, so the entry is flagged NotAvailable and its stream
        ' holds the contents of na.dat.
        Assert.True(gone.NotAvailable)
        Assert.Equal(File.ReadAllBytes(Path.Combine(Application.StartupPath, "na.dat")), gone.StreamData.ToArray)
    End Sub

End Class
