' Builds the shared filter gWhere that limits header queries to rows saved locally or to articles
' still held by the news server. It fills gLoadedNewsgroups with a fixed list of groups, connects,
' and logs in when credentials are set. It then sends GROUP for each name. SetGroup leaves that
' group's lowest article number in firstID, which becomes the cutoff for the group. The session is
' always closed, and on a connect or login failure the list is cleared so that a later call tries
' again.
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Net.NetworkInformation
Imports UMP.DataAccess

Partial Public Class Downloads

    Public Sub UpdateNewsgroupData()
        Dim NewWhere As String = ""
        Dim showProgress As Boolean = True
        ' Only a run that got past connecting and login leaves the list filled, because both
        ' failure paths clear it. A filled list therefore means the filter was already built, and
        ' later calls return here.
        If gLoadedNewsgroups.Count > 0 Then Exit Sub
        gLoadedNewsgroups.Add("alt.binaries.audiobooks")
        gLoadedNewsgroups.Add("alt.binaries.country.mp3")
        gLoadedNewsgroups.Add("alt.binaries.mp3")
        gLoadedNewsgroups.Add("alt.binaries.mp3.audiobooks")
        gLoadedNewsgroups.Add("alt.binaries.mp3.audiobooks.highspeed")
        gLoadedNewsgroups.Add("alt.binaries.mp3.audiobooks.repost")
        gLoadedNewsgroups.Add("alt.binaries.mp3.audiobooks.scifi-fantasy")
        gLoadedNewsgroups.Add("alt.binaries.mp3.full_albums")
        gLoadedNewsgroups.Add("alt.binaries.music.mp3")
        gLoadedNewsgroups.Add("alt.binaries.sound.mp3.christian")
        gLoadedNewsgroups.Add("alt.binaries.sound.mp3.complete_cd")
        gLoadedNewsgroups.Add("alt.binaries.sounds")
        gLoadedNewsgroups.Add("alt.binaries.sounds.1970s.mp3")
        gLoadedNewsgroups.Add("alt.binaries.sounds.1980s.mp3")
        gLoadedNewsgroups.Add("alt.binaries.sounds.1990s.mp3")
        gLoadedNewsgroups.Add("alt.binaries.sounds.2000s.mp3")
        gLoadedNewsgroups.Add("alt.binaries.sounds.country.mp3")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.1950s")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.1960s")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.1970s")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.1980s")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.1990s")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.2000s")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.audiobooks")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.black-gospel")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.bluegrass")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.blues")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.books")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.bootlegs")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.celtic")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.christian")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.christmas")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.classic-rock")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.comedy")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.complete_cd")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.country")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.dance")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.disco")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.easy-listening")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.electronic")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.extreme-metal")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.folk")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.french")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.full_albums")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.garage-rock")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.gothic-industrial")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.heavy-metal")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.holland")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.indie")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.jazz")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.metal.full-albums")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.musicals")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.new-age")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.norwegian")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.progressive-country")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.rap-hiphop")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.rock")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.rock.full-album")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.soul-rhythm-and-blues")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.soundtracks")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.southern-gospel")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.world-music")
        gLoadedNewsgroups.Add("alt.binaries.warez.uk.mp3")
        gLoadedNewsgroups.Add("alt.binaries.sounds.mp3.2010s")
        gLoadedNewsgroups.Add("alt.binaries.sounds.music.rock.metal")
        gLoadedNewsgroups.Add("alt.fan.prettyboy")
        gLoadedNewsgroups.Add("alt.binaries.illuminaten")

        If gWhere Is Nothing Then gWhere = ""

        ' A bare placeholder left by an earlier failed run counts as no filter, so the clauses
        ' below start a new WHERE.
        If gWhere = "WHERE " Then gWhere = ""
        ' This fills gConfig, whose provider, port and credentials are read by the connect and
        ' login steps that follow.
        GetConfigData()

        ' On a failure the list is emptied again, so that a later call tries once more, and
        ' gWhere keeps the bare "WHERE " placeholder for no reachable group.
        If TryConnect(gConfig.Provider, gConfig.Port) = False Then
            Disconnect()
            gLoadedNewsgroups.Clear()
            If gWhere = "" Then gWhere = "WHERE "
            Exit Sub
        End If

        'authenticate user if username and password are not empty
        If gConfig.UserName <> "" And gConfig.Password <> "" Then
            ' OrElse skips sending the password when the username is refused. Either failure
            ' unwinds the same way as a failed connect.
            If SendUsername(gConfig.UserName) = False OrElse SendPassword(gConfig.Password) = False Then
                Disconnect()
                gLoadedNewsgroups.Clear()
                If gWhere = "" Then gWhere = "WHERE "
                Exit Sub
            End If
        End If
        ' A bar that is already visible belongs to another operation, so it is not reset, stepped
        ' or hidden here.
        If frmMain.pgsProgress.Visible Then showProgress = False
        If showProgress Then
            frmMain.pgsProgress.Min = 1
            ' Value starts at 1 and gains one for each group, whether or not the group answered.
            ' With the 67 groups listed, it ends at 68, which is the Max.
            frmMain.pgsProgress.Max = gLoadedNewsgroups.Count + 1
            frmMain.pgsProgress.Value = 1
            frmMain.pgsProgress.TextValue = "  Loading ... Please Wait"
            frmMain.pgsProgress.ResetBar(True)
            frmMain.pgsProgress.Visible = True
        End If
        For Each g As String In gLoadedNewsgroups
            ' A group the server rejects adds no clause. firstID and lastID are only meaningful
            ' after a True result.
            If SetGroup(g) Then
                Try
                    ' The first clause opens the filter with the saved-rows test and an open
                    ' parenthesis. Later clauses are joined to it with OR.
                    If NewWhere = "" And gWhere = "" Then
                        NewWhere = "WHERE ([Saved] = True) OR ("
                    Else
                        If gWhere = "WHERE " Then
                            NewWhere = "WHERE ([Saved] = True) OR ("
                        Else
                            NewWhere &= " OR "
                        End If
                    End If
                    ' Each clause keeps this group's rows numbered at or above the server's lowest
                    ' article. For example, firstID 5000 gives [Headers].[ArticleNumber] >= 5000
                    ' for that group.
                    NewWhere &= "([Headers].[NewsGroup]='" & g & "' AND [Headers].[ArticleNumber] >= " & firstID.ToString.TrimEnd(vbNullChar) & ")"
                Catch ex As Exception

                End Try
            End If

            If showProgress Then frmMain.pgsProgress.Value += 1
        Next

        If showProgress Then frmMain.pgsProgress.Visible = False

        If NewWhere <> "" Then
            ' An existing filter loses its last two characters, ") ", so the new clauses go inside
            ' its parenthesis. For example, "WHERE ([Saved] = True) OR (A) " becomes "WHERE
            ' ([Saved] = True) OR (A OR (B)) ".
            If gWhere.Length > 10 Then
                gWhere = Left(gWhere, gWhere.Length - 2) & NewWhere & ") "
            Else
                ' With no earlier filter, this closes the parenthesis opened by the first clause.
                gWhere = NewWhere & ") "
            End If

        Else
            If gWhere = "" Then gWhere = "WHERE "
        End If
        ' The session is closed on the success path as well, after every GROUP reply has been
        ' read.
        Disconnect()
    End Sub

End Class
