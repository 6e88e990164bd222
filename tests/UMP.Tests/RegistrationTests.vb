Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Registration (settings dialog, third tab) against the licence server's stand-in, which refuses
''' every key, and what an unregistered copy may not do.
''' </summary>
Public Class RegistrationTests

    ''' <summary>
    ''' Empty fields give one message. Filled fields send the key, which is refused. Afterwards the
    ''' copy still reports unregistered, and the music-folder controls stay locked.
    ''' </summary>
    <Fact>
    Public Sub RegistrationIsSentRefusedAndTheCopyStaysUnregistered()
        Ui(Sub()
               EnsureStarted()
               Dim dialog As New UMP.NNTPConfig
               dialog.Show()
               Try
                   ' register returns the text of every message box shown while the handler runs,
                   ' each answered with OK. Comparing against a one-element array therefore also
                   ' checks that exactly one box appeared.
                   Dim register = Function() AnswerMessageBoxes(DialogResult.OK, Sub() CallPrivate(dialog, "btnRegister_Click", dialog, EventArgs.Empty))
                   Assert.Equal({"Missing Registration Information: You didn't fill in all the required information. Please try again."}, register())

                   Ctl(dialog, "txtFirstName").Text = "Ada"
                   Ctl(dialog, "txtLastName").Text = "Lovelace"
                   ' The key is typed in lower case; the refusal quotes it upper-cased, as
                   ' ABCD-1234.
                   Ctl(dialog, "txtGUID").Text = "abcd-1234"
                   Assert.Equal({"Registration Error: The registration key ABCD-1234 is not valid. Registration refused."}, register())

                   Assert.False(UMP.DataAccess.ValidateRegistered())
                   Assert.False(Ctl(dialog, "btnBrowseFolder").Enabled)
                   Assert.Equal("Only Available To Registered Users", Ctl(dialog, "lblMusicDirectory").Text)
               Finally
                   ' The dialog is closed before the configuration connection it used.
                   dialog.Close()
                   ' The dialog's GetConfigData leaves this open; the program's start sets it up anew.
                   cnConfig.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub UnregisteredCopyDoesNotPlayASongFromTheCache()
        Ui(Sub()
               EnsureStarted()
               gPrefs.Reverse = False
               ' Backslashes in the library path become forward slashes before the artist and
               ' album folders are appended.
               Dim folder = Path.Combine(gPrefs.Library.Replace("\"c, "/"c), "Square Root", "Low End")
               Directory.CreateDirectory(folder)
               ' New Byte(999) holds 1000 zero bytes, giving a cached file of known length.
               File.WriteAllBytes(Path.Combine(folder, "Lost Track.mp3"), New Byte(999) {})
               Dim song As New UMP.UMPPlayList With {.Artist = "Square Root", .Album = "Low End", .SongTitle = "Lost Track", .NotAvailable = True}
               Try
                   ' WorkerReportsProgress is set because BackgroundWorker.ReportProgress throws
                   ' InvalidOperationException when it is False.
                   Call New UMP.Downloads().DownloadToStream(song, 0, New BackgroundWorker With {.WorkerReportsProgress = True})
                   ' The stream must have na.dat's length, not that of the cached file written
                   ' above.
                   Assert.Equal(New FileInfo(Path.Combine(Application.StartupPath, "na.dat")).Length, song.StreamData.Length)
               Finally
                   ' The cached file is removed even when an assertion fails.
                   File.Delete(Path.Combine(folder, "Lost Track.mp3"))
               End Try
           End Sub)
    End Sub

End Class
