Imports System.Text
Imports System.IO
''' <summary>
''' A settings dialog with three tabs: tab 0 holds the usenet connection, tab 1 the store locale,
''' and tab 2 registration. It reads and writes the shared gConfig and gPrefs objects and closes by
''' setting DialogResult.
''' </summary>
Public Class NNTPConfig

    ''' <summary>
    ''' One ToolTip serves every control on the form. Calling SetToolTip again on the same control
    ''' replaces its text, which is how lblMusicDirectory's hint changes once registration succeeds.
    ''' </summary>
    Dim toolTip As New ToolTip()

    ''' <summary>
    ''' Sets up the hints, then loads the saved settings into the controls. It shows the registered
    ''' or unregistered panel and maps the stored locale host back to a combo entry.
    ''' </summary>
    Private Sub NNTPConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sMsg As String

        sMsg = "Enter the usenet server to use for your connection."
        toolTip.SetToolTip(txtServer, sMsg)
        toolTip.SetToolTip(lblServer, sMsg)

        sMsg = "Enter the password for your usenet account."
        toolTip.SetToolTip(lblPassword, sMsg)
        toolTip.SetToolTip(txtPassword, sMsg)

        sMsg = "Enter the port given to you by your usenet provider." & vbCrLf
        sMsg &= "The default is 119 for most providers but if you" & vbCrLf
        sMsg &= "have problems connecting you might choose" & vbCrLf
        sMsg &= "a different port if available on your service."
        toolTip.SetToolTip(lblPort, sMsg)
        toolTip.SetToolTip(txtPort, sMsg)

        sMsg = "Enter the username for your usenet account."
        toolTip.SetToolTip(lblUsername, sMsg)
        toolTip.SetToolTip(txtUsername, sMsg)

        sMsg = "SSL offers a secure connection to usenet and offers privacy." & vbCrLf
        sMsg &= "UMP! does plan to support this in the future."
        toolTip.SetToolTip(lblSSL, sMsg)
        toolTip.SetToolTip(lblSSL2, sMsg)

        sMsg = "Click this link to take you to our Usenet webpage" & vbCrLf
        sMsg &= "and we will help you find a usenet provider."
        toolTip.SetToolTip(LinkLabel1, sMsg)

        ' gConfig must be refreshed here before the text boxes are filled from it, or they would
        ' show whatever values were last held in memory.
        GetConfigData()
        txtServer.Text = gConfig.Provider
        txtPort.Text = gConfig.Port
        txtUsername.Text = gConfig.UserName
        txtPassword.Text = gConfig.Password
        chkSSL.Checked = gConfig.SSL
        chkLoginRequired.Checked = gConfig.LoginRequired

        ' Only registered users get the cache folder picker. Otherwise the label shows a notice,
        ' and clicking it opens the why-register message (see lblMusicDirectory_Click).
        If ValidateRegistered() Then
            Me.bgRegistered.Visible = True
            Me.gbUnregistered.Visible = False

            ' The three labels are passed to GetRegistrationInfo, which fills them with the stored
            ' name and key.
            GetRegistrationInfo(Me.lblRegFname.Text, Me.lblRegLname.Text, Me.lblRegKey.Text)
            Me.lblMusicDirectory.Text = gPrefs.Library
            Me.btnBrowseFolder.Enabled = True
            toolTip.SetToolTip(Me.lblMusicDirectory, "Select The Location To Cache Your Data Files. The Drive And Directory You Choose Should Have A Lot Of Space Available.")
        Else
            Me.bgRegistered.Visible = False
            Me.gbUnregistered.Visible = True
            Me.lblMusicDirectory.Text = "Only Available To Registered Users"
            Me.btnBrowseFolder.Enabled = False
            toolTip.SetToolTip(Me.lblMusicDirectory, "Click For More Information")
        End If

        ' Pressing Enter runs btnOK_Click and Escape runs btnCancel_Click, so both paths also end
        ' the dialog through DialogResult.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel

        Dim v As System.Version

        v = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version

        ' Indexes 0 to 2 assume the tab control holds at least three pages; a missing page would
        ' throw here during Load.
        Me.TabControl1.TabPages.Item(0).BackColor = Color.FromArgb(237, 242, 249)
        Me.TabControl1.TabPages.Item(1).BackColor = Color.FromArgb(237, 242, 249)
        Me.TabControl1.TabPages.Item(2).BackColor = Color.FromArgb(237, 242, 249)

        Me.lblVersion.Text = "v" & v.Major.ToString & ".1." & v.Build.ToString

        ' Matching is by exact host string. Any other value, including an empty one, falls to
        ' "Please Select".
        Select Case gPrefs.Locale
            Case "webservices.amazon.ca"
                cboAmazon.SelectedItem = "Canada"
            Case "webservices.amazon.fr"
                cboAmazon.SelectedItem = "France"
            Case "webservices.amazon.de"
                cboAmazon.SelectedItem = "Germany"
            Case "webservices.amazon.co.uk"
                cboAmazon.SelectedItem = "United Kingdom"
            Case "webservices.amazon.co.jp"
                cboAmazon.SelectedItem = "Japan"
            Case "webservices.amazon.com"
                cboAmazon.SelectedItem = "United States Of America"
            Case Else
                cboAmazon.SelectedItem = "Please Select"
                ' When a server is already configured but no known locale is stored, the dialog
                ' opens on the locale tab so the user is steered to the only thing left to fill
                ' in.
                If Not gConfig.Provider = "" Then
                    TabControl1.SelectedIndex = 1
                    cboAmazon.Focus()
                End If
        End Select

        toolTip.UseFading = True
        toolTip.SetToolTip(lblWhyRegister, "Click For More Information")
        toolTip.SetToolTip(btnBrowseFolder, "Select Cache Folder")
    End Sub

    ''' <summary>
    ''' Saves the connection only after a live test passes, then requires a locale and stores it.
    ''' Any failure re-enables the controls and leaves the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A test runs only if some connection field differs from gConfig or is blank. If nothing
        ' changed, the saved settings are trusted and the method goes straight to the locale
        ' check.
        Dim needsUpdate As Boolean = False
        Dim changeProvider As Boolean = False
        Dim sMsg As String = ""

        If gConfig.Provider <> txtServer.Text Then needsUpdate = True
        ' A non-numeric port forces the test path. There, CInt(txtPort.Text) throws, and the Catch
        ' block shows the connection message instead of saving.
        If Not IsNumeric(txtPort.Text) OrElse gConfig.Port <> txtPort.Text Then needsUpdate = True
        If gConfig.UserName <> txtUsername.Text Then needsUpdate = True
        If gConfig.Password <> txtPassword.Text Then needsUpdate = True
        If gConfig.SSL <> chkSSL.Checked Then needsUpdate = True
        If gConfig.LoginRequired <> chkLoginRequired.Checked Then needsUpdate = True

        ' Blank fields also force a test, so an empty saved configuration cannot be accepted
        ' unchanged.
        If Trim(txtServer.Text) = "" Or Trim(txtPort.Text) = "" Or Trim(txtUsername.Text) = "" Or Trim(txtPassword.Text) = "" Then
            needsUpdate = True
        End If

        If needsUpdate Then
            ' The controls are disabled while the blocking test runs. Every exit from here
            ' re-enables them, either in the Catch block or in the locale check below.
            TabControl1.Enabled = False
            btnOK.Enabled = False
            btnCancel.Enabled = False
            Try
                Dim dl As New Downloads

                ' Without the login box checked, the server is tested with empty credentials, even
                ' if the username and password boxes hold text.
                If chkLoginRequired.CheckState = CheckState.Checked Then
                    If dl.TestNNTP(Trim(txtServer.Text), CInt(txtPort.Text), Trim(txtUsername.Text), Trim(txtPassword.Text)) = False Then
                        ' Throwing here, rather than returning, sends a failed test into the same
                        ' Catch block as network or conversion errors, so every failure shows one
                        ' message.
                        Throw New DivideByZeroException("Unverified")
                    End If
                Else
                    If dl.TestNNTP(Trim(txtServer.Text), CInt(txtPort.Text), "", "") = False Then
                        Throw New DivideByZeroException("Unverified")
                    End If
                End If

                dl = Nothing

                ' The provider comparison ignores case, so changing only letter case does not
                ' count as a new provider.
                If UCase(txtServer.Text) = UCase(gConfig.Provider) Then
                Else
                    'Provider changed
                    changeProvider = True
                End If

                ' gConfig is updated only after the test passes, and then persisted by
                ' UpdateConfigData. The unsaved text is still saved as typed, untrimmed, even
                ' though the test used trimmed values.
                gConfig.Provider = txtServer.Text
                gConfig.Port = CInt(txtPort.Text)
                gConfig.UserName = txtUsername.Text
                gConfig.Password = txtPassword.Text
                gConfig.SSL = chkSSL.Checked
                gConfig.LoginRequired = chkLoginRequired.Checked
                UpdateConfigData()

                ' The newsgroup data is rebuilt only after the new provider has been saved, so
                ' UpdateNewsgroupData works against the new server.
                If changeProvider Then
                    Dim g As New Downloads
                    g.UpdateNewsgroupData()
                    g = Nothing
                End If
            Catch ex As Exception
                sMsg = "UMP! Media Player has attempted to connect with the" & vbCrLf
                sMsg &= "information you supplied but was unable to connect." & vbCrLf & vbCrLf
                sMsg &= "Note: If the information you provided is correct" & vbCrLf
                sMsg &= "and you still cannot connect, it may be an issue" & vbCrLf
                sMsg &= "related to your Antivirus or Firewall software." & vbCrLf & vbCrLf
                sMsg &= "Please make corrections and try again."
                MsgBox(sMsg, MsgBoxStyle.Exclamation, "Connection Not Successful!")
                TabControl1.Enabled = True
                btnOK.Enabled = True
                btnCancel.Enabled = True
                TabControl1.SelectedIndex = 0
                txtServer.Focus()
                txtServer.SelectionStart = 0
                txtServer.SelectionLength = txtServer.Text.Length
                Exit Sub
            End Try
        End If

        ' Index 0 is the "Please Select" entry. By this point any connection change has already
        ' been saved, so leaving the locale unset keeps the new server settings but does not close
        ' the dialog.
        If cboAmazon.SelectedIndex = 0 Then
            sMsg = "UMP! Media Player lets you purchase the music you" & vbCrLf
            sMsg &= "listen to from Amazon." & vbCrLf & vbCrLf
            sMsg &= "UMP! Media Player needs you to select the Amazon" & vbCrLf
            sMsg &= "locale you would buy from or the closest locale" & vbCrLf
            sMsg &= "for your region." & vbCrLf & vbCrLf
            MsgBox(sMsg, MsgBoxStyle.Information, "Select An Amazon Locale")
            TabControl1.Enabled = True
            btnOK.Enabled = True
            btnCancel.Enabled = True
            TabControl1.SelectedIndex = 1
            cboAmazon.Focus()
            Exit Sub
        Else
            ' The indexes must match the item order in cboAmazon: 1 USA, 2 Canada, 3 UK, 4
            ' Germany, 5 France, 6 Japan. An index above 6 leaves gPrefs.Locale unchanged.
            Select Case cboAmazon.SelectedIndex
                Case 2 'Canada
                    gPrefs.Locale = "webservices.amazon.ca"
                Case 5 'France
                    gPrefs.Locale = "webservices.amazon.fr"
                Case 4 'Germany
                    gPrefs.Locale = "webservices.amazon.de"
                Case 3 'UK
                    gPrefs.Locale = "webservices.amazon.co.uk"
                Case 6 'Japan
                    gPrefs.Locale = "webservices.amazon.co.jp"
                Case 1 'USA
                    gPrefs.Locale = "webservices.amazon.com"
            End Select
        End If

        ' The dialog is shown with ShowDialog; setting DialogResult ends it. Under Mono, Hide()
        ' left the main window disabled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Checks the saved settings without any UI. It reloads gConfig, tests the server with or
    ''' without credentials, and returns False for a failed test or any exception.
    ''' </summary>
    Public Shared Function TestNNTP() As Boolean

        GetConfigData()

        Try
            Dim dl As New Downloads
            If gConfig.LoginRequired Then
                If dl.TestNNTP(gConfig.Provider, gConfig.Port, gConfig.UserName, gConfig.Password) = False Then
                    Throw New DivideByZeroException("Unverified")
                End If
            Else
                If dl.TestNNTP(gConfig.Provider, gConfig.Port, "", "") = False Then
                    Throw New DivideByZeroException("Unverified")
                End If
            End If
            dl = Nothing
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("xdg-open", "http://ump.example/Page/Usenet.aspx")
    End Sub
    ''' <summary>
    ''' The picker starts at the current label text. Choosing a folder only updates the label;
    ''' nothing here writes it to gPrefs.Library.
    ''' </summary>
    Private Sub btnBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFolder.Click
        With Me.FolderBrowserDialog1
            .RootFolder = Environment.SpecialFolder.MyComputer
            .SelectedPath = Me.lblMusicDirectory.Text
            .Description = "Select the location for your cached files"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.lblMusicDirectory.Text = .SelectedPath
            End If
        End With
    End Sub
    ''' <summary>
    ''' Posts the name, key and a machine identifier to the activation service. It then checks the
    ''' two 32-character values in the reply before writing the licence and switching to the
    ''' registered view.
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click

        ' The identifier sent as COMPUTER is a fresh uppercase GUID, so each click sends a
        ' different value. The reply's second field is checked against GetPassword of that same
        ' value.
        Dim regGuid As New Guid(System.Guid.NewGuid.ToString)
        Dim computername As String = regGuid.ToString.ToUpper

        Dim regComputer As String
        Dim regServer As String
        Dim regVol As String
        Dim regKey As String
        Dim regFname As String
        Dim regLName As String

        regComputer = computername
        regServer = ""
        regVol = ""

        regVol = GetVolSer()

        regKey = Trim(Me.txtGUID.Text.ToUpper)
        regFname = Trim(Me.txtFirstName.Text)
        regLName = Trim(Me.txtLastName.Text)

        ' Any one blank field stops the request before anything is sent over the network.
        If regKey = "" Or regFname = "" Or regLName = "" Then
            MsgBox("You didn't fill in all the required information. Please try again.", MsgBoxStyle.Exclamation, "Missing Registration Information")
            Me.txtFirstName.Focus()
            Me.txtFirstName.SelectionStart = 0
            Me.txtFirstName.SelectionLength = txtFirstName.Text.Length
            Exit Sub
        End If

        Dim request As System.Net.WebRequest

        request = System.Net.WebRequest.Create("http://notify.example/x/activate.aspx")

        request.Method = "POST"
        ' Each value is URL-encoded so names containing "&", "=" or spaces cannot break the form
        ' body.
        Dim postData As String = "FNAME=" + System.Web.HttpUtility.UrlEncode(regFname) + _
                               "&LNAME=" + System.Web.HttpUtility.UrlEncode(regLName) + _
                               "&KEY=" + System.Web.HttpUtility.UrlEncode(regKey) + _
                               "&PRODUCT=" + System.Web.HttpUtility.UrlEncode("1") + _
                               "&COMPUTER=" + System.Web.HttpUtility.UrlEncode(regComputer)
        ' Create POST data and convert it to a byte array.
        Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded"
        ' Set the ContentLength property of the WebRequest.
        request.ContentLength = byteArray.Length
        ' Get the request stream.
        Dim dataStream As Stream = request.GetRequestStream()
        ' Write the data to the request stream.
        dataStream.Write(byteArray, 0, byteArray.Length)
        ' Close the Stream object.
        dataStream.Close()
        ' Get the response.
        Dim response As System.Net.WebResponse = request.GetResponse()
        ' Get the stream containing content returned by the server.
        dataStream = response.GetResponseStream()
        ' Open the stream using a StreamReader for easy access.
        Dim reader As New StreamReader(dataStream)
        ' Read the content.
        Dim responseFromServer As String = reader.ReadToEnd()
        ' Clean up the streams.
        reader.Close()
        dataStream.Close()
        response.Close()

        ' The reply starts with a two-character status code. A reply of three characters or fewer
        ' is treated as a failure without reading a code.
        If responseFromServer.Length > 3 Then
            Dim sResponse As String
            Dim sMsg As String
            Dim regKeyServer As String = ""
            Dim regPIDServer As String = ""
            sResponse = Strings.Left(responseFromServer, 2)
            Select Case sResponse
                ' Status "00" is followed by the key check in characters 3 to 34 and the machine
                ' check in characters 35 to 66, since Mid is 1-based. For example, "00" plus 64
                ' characters splits into two 32-character fields.
                Case "00"
                    regKeyServer = Mid(responseFromServer, 3, 32)
                    regPIDServer = Mid(responseFromServer, 35, 32)

                    ' The key is compared using GetPassword(regKey, True) and the machine value
                    ' using GetPassword(computername, False). A mismatch in either one stops
                    ' before anything is written to the registry.
                    If regKeyServer <> GetPassword(regKey, True) Then
                        MsgBox("Validation Failed. [01]", MsgBoxStyle.Exclamation, "Registration Error")
                        Exit Sub
                    End If
                    If regPIDServer <> GetPassword(computername, False) Then
                        MsgBox("Validation Failed. [02]", MsgBoxStyle.Exclamation, "Registration Error")
                        Exit Sub
                    End If

                    WriteLicenseToRegistry(regKey, regFname, regLName)

                    sMsg = "Registration Accepted. Your software is now activated."
                    MsgBox(sMsg, MsgBoxStyle.Information, "Registration")

                    ' This repeats the registered setup from Load so the form updates without
                    ' being reopened.
                    GetRegistrationInfo(Me.lblRegFname.Text, Me.lblRegLname.Text, Me.lblRegKey.Text)
                    Me.bgRegistered.Visible = True
                    Me.gbUnregistered.Visible = False

                    Me.lblMusicDirectory.Text = gPrefs.Library
                    Me.btnBrowseFolder.Enabled = True

                    toolTip.SetToolTip(Me.lblMusicDirectory, "Select The Location To Cache Your Data Files. The Drive And Directory You Choose Should Have A Lot Of Space Available.")

                Case Else
                    ' For any other status, the text after the two-character code is shown as the
                    ' server's error message.
                    sMsg = Strings.Right(responseFromServer, responseFromServer.Length - 2)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "Registration Error")
            End Select
        Else
            MsgBox("Registration Failed. Try Again!", MsgBoxStyle.Exclamation, "Registration Error")
        End If

    End Sub
    ''' <summary>
    ''' Puts focus on the main input of the chosen tab. The registration tab gets focus only while
    ''' its entry panel is visible.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                txtServer.Focus()
                txtServer.SelectionStart = 0
                txtServer.SelectionLength = txtServer.Text.Length
            Case 1
                cboAmazon.Focus()
            Case 2
                If gbUnregistered.Visible Then
                    Me.txtFirstName.Focus()
                    Me.txtFirstName.SelectionStart = 0
                    Me.txtFirstName.SelectionLength = txtFirstName.Text.Length
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The focus set in Load can be lost before the form appears, so it is set again here. The
    ''' server box comes first when nothing is configured; otherwise the locale combo gets focus if
    ''' Load switched to its tab.
    ''' </summary>
    Private Sub NNTPConfig_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If gConfig.Provider = "" Then
            txtServer.Focus()
        Else
            If TabControl1.SelectedIndex = 1 Then
                cboAmazon.Focus()
            End If
        End If
    End Sub

    Private Sub lnkGetLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetLicense.LinkClicked
        System.Diagnostics.Process.Start("xdg-open", "http://ump.example/Page/Feat_Register.aspx")
    End Sub

    Private Sub lblWhyRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWhyRegister.Click
        Dim sMsg As String = ""

        sMsg = "Why Register your copy of UMP!?" & vbCrLf & vbCrLf
        sMsg &= "There are several reasons why you would want to register." & vbCrLf
        sMsg &= "Registering your software enables you to 'cache' the music" & vbCrLf
        sMsg &= "that is downloaded from usenet which means that when you" & vbCrLf
        sMsg &= "replay songs you've already heard and downloaded, they won't" & vbCrLf
        sMsg &= "have to be downloaded again to play them which will make your" & vbCrLf
        sMsg &= "player respond faster when selecting songs to play." & vbCrLf & vbCrLf
        sMsg &= "Another good reason is that when songs become too old and" & vbCrLf
        sMsg &= "unavailable on your usenet account, those songs will still" & vbCrLf
        sMsg &= "be available for you to listen to and enjoy." & vbCrLf & vbCrLf
        sMsg &= "Registering also allows us to continue improving and enhancing" & vbCrLf
        sMsg &= "this software to provide you with a growing better product." & vbCrLf
        sMsg &= "And as always, your support would greatly be appreciated."
        MsgBox(sMsg, MsgBoxStyle.Information, "Why Register?")

    End Sub

    ''' <summary>
    ''' While the browse button is disabled, which Load and registration tie to the unregistered
    ''' state, a click on the folder label explains registration instead.
    ''' </summary>
    Private Sub lblMusicDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMusicDirectory.Click
        If Not Me.btnBrowseFolder.Enabled Then
            lblWhyRegister_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The credential boxes are disabled when no login is needed, matching btnOK_Click, which then
    ''' tests with empty credentials.
    ''' </summary>
    Private Sub chkLoginRequired_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoginRequired.CheckedChanged
        If chkLoginRequired.CheckState = CheckState.Checked Then
            txtUsername.Enabled = True
            txtPassword.Enabled = True
        Else
            txtUsername.Enabled = False
            txtPassword.Enabled = False
        End If
    End Sub
End Class
