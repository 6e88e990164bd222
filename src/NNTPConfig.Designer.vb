<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NNTPConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblUsenet = New System.Windows.Forms.Label
        Me.lblServer = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.lblPort = New System.Windows.Forms.Label
        Me.lblUsername = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblSSL = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.chkSSL = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblDefaultPort = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabNewsgroup = New System.Windows.Forms.TabPage
        Me.chkLoginRequired = New System.Windows.Forms.CheckBox
        Me.gbLoginRequired = New System.Windows.Forms.GroupBox
        Me.lblSSL2 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.tabPreferences = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnBrowseFolder = New System.Windows.Forms.Button
        Me.lblMusicDirectory = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSelectLocale = New System.Windows.Forms.Label
        Me.cboAmazon = New System.Windows.Forms.ComboBox
        Me.lblAmazonPleaseSelect = New System.Windows.Forms.Label
        Me.lblAmazon = New System.Windows.Forms.Label
        Me.tabLicense = New System.Windows.Forms.TabPage
        Me.gbUnregistered = New System.Windows.Forms.GroupBox
        Me.lblWhyRegister = New System.Windows.Forms.Label
        Me.lblRegisteredTitle = New System.Windows.Forms.Label
        Me.lblUnregKey = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lblUnregLastName = New System.Windows.Forms.Label
        Me.txtGUID = New System.Windows.Forms.TextBox
        Me.lblUnregFirstName = New System.Windows.Forms.Label
        Me.bgRegistered = New System.Windows.Forms.GroupBox
        Me.lblRegKey = New System.Windows.Forms.Label
        Me.lblRegLname = New System.Windows.Forms.Label
        Me.lblRegFname = New System.Windows.Forms.Label
        Me.lblRegInfo = New System.Windows.Forms.Label
        Me.lblKey = New System.Windows.Forms.Label
        Me.lblLastName = New System.Windows.Forms.Label
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.lblVisit = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lnkGetLicense = New System.Windows.Forms.LinkLabel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblUMPAbout = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl1.SuspendLayout()
        Me.tabNewsgroup.SuspendLayout()
        Me.gbLoginRequired.SuspendLayout()
        Me.tabPreferences.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabLicense.SuspendLayout()
        Me.gbUnregistered.SuspendLayout()
        Me.bgRegistered.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUsenet
        '
        Me.lblUsenet.Location = New System.Drawing.Point(15, 12)
        Me.lblUsenet.Name = "lblUsenet"
        Me.lblUsenet.Size = New System.Drawing.Size(376, 34)
        Me.lblUsenet.TabIndex = 0
        Me.lblUsenet.Text = "UMP! Requires valid usenet access. Much of what is available requires premium us" & _
            "enet access."
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Location = New System.Drawing.Point(21, 50)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(82, 13)
        Me.lblServer.TabIndex = 1
        Me.lblServer.Text = "Server Address:"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(138, 47)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(178, 20)
        Me.txtServer.TabIndex = 0
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(21, 77)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(29, 13)
        Me.lblPort.TabIndex = 3
        Me.lblPort.Text = "Port:"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(15, 22)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(58, 13)
        Me.lblUsername.TabIndex = 4
        Me.lblUsername.Text = "Username:"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(15, 49)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblPassword.TabIndex = 5
        Me.lblPassword.Text = "Password:"
        '
        'lblSSL
        '
        Me.lblSSL.AutoSize = True
        Me.lblSSL.Location = New System.Drawing.Point(21, 101)
        Me.lblSSL.Name = "lblSSL"
        Me.lblSSL.Size = New System.Drawing.Size(95, 13)
        Me.lblSSL.TabIndex = 6
        Me.lblSSL.Text = "Use Secure (SSL):"
        Me.lblSSL.Visible = False
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(138, 74)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(49, 20)
        Me.txtPort.TabIndex = 1
        '
        'txtUsername
        '
        Me.txtUsername.Enabled = False
        Me.txtUsername.Location = New System.Drawing.Point(132, 19)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(144, 20)
        Me.txtUsername.TabIndex = 3
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Location = New System.Drawing.Point(132, 46)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(144, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'chkSSL
        '
        Me.chkSSL.AutoSize = True
        Me.chkSSL.Enabled = False
        Me.chkSSL.Location = New System.Drawing.Point(138, 101)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(15, 14)
        Me.chkSSL.TabIndex = 2
        Me.chkSSL.UseVisualStyleBackColor = True
        Me.chkSSL.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(208, 238)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(127, 238)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblDefaultPort
        '
        Me.lblDefaultPort.AutoSize = True
        Me.lblDefaultPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefaultPort.Location = New System.Drawing.Point(194, 77)
        Me.lblDefaultPort.Name = "lblDefaultPort"
        Me.lblDefaultPort.Size = New System.Drawing.Size(138, 13)
        Me.lblDefaultPort.TabIndex = 14
        Me.lblDefaultPort.Text = "Default port is 119 for News"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabNewsgroup)
        Me.TabControl1.Controls.Add(Me.tabPreferences)
        Me.TabControl1.Controls.Add(Me.tabLicense)
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(409, 234)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'tabNewsgroup
        '
        Me.tabNewsgroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.tabNewsgroup.Controls.Add(Me.chkLoginRequired)
        Me.tabNewsgroup.Controls.Add(Me.gbLoginRequired)
        Me.tabNewsgroup.Controls.Add(Me.lblSSL2)
        Me.tabNewsgroup.Controls.Add(Me.LinkLabel1)
        Me.tabNewsgroup.Controls.Add(Me.lblUsenet)
        Me.tabNewsgroup.Controls.Add(Me.lblDefaultPort)
        Me.tabNewsgroup.Controls.Add(Me.lblServer)
        Me.tabNewsgroup.Controls.Add(Me.txtServer)
        Me.tabNewsgroup.Controls.Add(Me.lblPort)
        Me.tabNewsgroup.Controls.Add(Me.chkSSL)
        Me.tabNewsgroup.Controls.Add(Me.lblSSL)
        Me.tabNewsgroup.Controls.Add(Me.txtPort)
        Me.tabNewsgroup.Location = New System.Drawing.Point(4, 22)
        Me.tabNewsgroup.Name = "tabNewsgroup"
        Me.tabNewsgroup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNewsgroup.Size = New System.Drawing.Size(401, 208)
        Me.tabNewsgroup.TabIndex = 0
        Me.tabNewsgroup.Text = "Newsgroup"
        Me.tabNewsgroup.UseVisualStyleBackColor = True
        '
        'chkLoginRequired
        '
        Me.chkLoginRequired.AutoSize = True
        Me.chkLoginRequired.Location = New System.Drawing.Point(24, 100)
        Me.chkLoginRequired.Name = "chkLoginRequired"
        Me.chkLoginRequired.Size = New System.Drawing.Size(131, 17)
        Me.chkLoginRequired.TabIndex = 2
        Me.chkLoginRequired.Text = "Server Requires Login"
        Me.chkLoginRequired.UseVisualStyleBackColor = True
        '
        'gbLoginRequired
        '
        Me.gbLoginRequired.Controls.Add(Me.lblUsername)
        Me.gbLoginRequired.Controls.Add(Me.txtUsername)
        Me.gbLoginRequired.Controls.Add(Me.lblPassword)
        Me.gbLoginRequired.Controls.Add(Me.txtPassword)
        Me.gbLoginRequired.Location = New System.Drawing.Point(6, 100)
        Me.gbLoginRequired.Name = "gbLoginRequired"
        Me.gbLoginRequired.Size = New System.Drawing.Size(385, 75)
        Me.gbLoginRequired.TabIndex = 17
        Me.gbLoginRequired.TabStop = False
        '
        'lblSSL2
        '
        Me.lblSSL2.AutoSize = True
        Me.lblSSL2.Location = New System.Drawing.Point(166, 101)
        Me.lblSSL2.Name = "lblSSL2"
        Me.lblSSL2.Size = New System.Drawing.Size(166, 13)
        Me.lblSSL2.TabIndex = 16
        Me.lblSSL2.Text = "Note: SSL Currently Not Available"
        Me.lblSSL2.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.LinkVisited = True
        Me.LinkLabel1.Location = New System.Drawing.Point(104, 182)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(187, 13)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Click Here To Find A Usenet Provider!"
        '
        'tabPreferences
        '
        Me.tabPreferences.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.tabPreferences.Controls.Add(Me.GroupBox2)
        Me.tabPreferences.Controls.Add(Me.GroupBox1)
        Me.tabPreferences.Location = New System.Drawing.Point(4, 22)
        Me.tabPreferences.Name = "tabPreferences"
        Me.tabPreferences.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPreferences.Size = New System.Drawing.Size(401, 208)
        Me.tabPreferences.TabIndex = 1
        Me.tabPreferences.Text = "Preferences"
        Me.tabPreferences.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnBrowseFolder)
        Me.GroupBox2.Controls.Add(Me.lblMusicDirectory)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 147)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(388, 45)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cached Data Directory Location"
        '
        'btnBrowseFolder
        '
        Me.btnBrowseFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseFolder.Location = New System.Drawing.Point(6, 19)
        Me.btnBrowseFolder.Name = "btnBrowseFolder"
        Me.btnBrowseFolder.Size = New System.Drawing.Size(16, 16)
        Me.btnBrowseFolder.TabIndex = 1
        Me.btnBrowseFolder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowseFolder.UseVisualStyleBackColor = True
        '
        'lblMusicDirectory
        '
        Me.lblMusicDirectory.AutoSize = True
        Me.lblMusicDirectory.Location = New System.Drawing.Point(28, 22)
        Me.lblMusicDirectory.Name = "lblMusicDirectory"
        Me.lblMusicDirectory.Size = New System.Drawing.Size(39, 13)
        Me.lblMusicDirectory.TabIndex = 3
        Me.lblMusicDirectory.Text = "Label6"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSelectLocale)
        Me.GroupBox1.Controls.Add(Me.cboAmazon)
        Me.GroupBox1.Controls.Add(Me.lblAmazonPleaseSelect)
        Me.GroupBox1.Controls.Add(Me.lblAmazon)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(388, 138)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Amazon"
        '
        'lblSelectLocale
        '
        Me.lblSelectLocale.AutoSize = True
        Me.lblSelectLocale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectLocale.Location = New System.Drawing.Point(6, 106)
        Me.lblSelectLocale.Name = "lblSelectLocale"
        Me.lblSelectLocale.Size = New System.Drawing.Size(137, 13)
        Me.lblSelectLocale.TabIndex = 10
        Me.lblSelectLocale.Text = "Select Amazon Locale:"
        '
        'cboAmazon
        '
        Me.cboAmazon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmazon.FormattingEnabled = True
        Me.cboAmazon.Items.AddRange(New Object() {"Please Select", "United States Of America", "Canada", "United Kingdom", "Germany", "France", "Japan"})
        Me.cboAmazon.Location = New System.Drawing.Point(149, 103)
        Me.cboAmazon.Name = "cboAmazon"
        Me.cboAmazon.Size = New System.Drawing.Size(183, 21)
        Me.cboAmazon.TabIndex = 0
        '
        'lblAmazonPleaseSelect
        '
        Me.lblAmazonPleaseSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmazonPleaseSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmazonPleaseSelect.Location = New System.Drawing.Point(6, 61)
        Me.lblAmazonPleaseSelect.Name = "lblAmazonPleaseSelect"
        Me.lblAmazonPleaseSelect.Size = New System.Drawing.Size(376, 28)
        Me.lblAmazonPleaseSelect.TabIndex = 1
        Me.lblAmazonPleaseSelect.Text = "Please select the Amazon location you would normally make purchases from or the " & _
            "location that would be closest to your territory."
        '
        'lblAmazon
        '
        Me.lblAmazon.Location = New System.Drawing.Point(6, 16)
        Me.lblAmazon.Name = "lblAmazon"
        Me.lblAmazon.Size = New System.Drawing.Size(363, 73)
        Me.lblAmazon.TabIndex = 0
        Me.lblAmazon.Text = "UMP! offers you the convenience of finding out more information about the music y" & _
            "ou are listening to. It also allows you to purchase that music through Amazon if" & _
            " it is available in any format."
        '
        'tabLicense
        '
        Me.tabLicense.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.tabLicense.Controls.Add(Me.gbUnregistered)
        Me.tabLicense.Controls.Add(Me.bgRegistered)
        Me.tabLicense.Controls.Add(Me.lblVisit)
        Me.tabLicense.Controls.Add(Me.lblCopyright)
        Me.tabLicense.Controls.Add(Me.lnkGetLicense)
        Me.tabLicense.Controls.Add(Me.lblVersion)
        Me.tabLicense.Controls.Add(Me.lblUMPAbout)
        Me.tabLicense.Location = New System.Drawing.Point(4, 22)
        Me.tabLicense.Name = "tabLicense"
        Me.tabLicense.Size = New System.Drawing.Size(401, 208)
        Me.tabLicense.TabIndex = 2
        Me.tabLicense.Text = "About/License"
        Me.tabLicense.UseVisualStyleBackColor = True
        '
        'gbUnregistered
        '
        Me.gbUnregistered.Controls.Add(Me.lblWhyRegister)
        Me.gbUnregistered.Controls.Add(Me.lblRegisteredTitle)
        Me.gbUnregistered.Controls.Add(Me.lblUnregKey)
        Me.gbUnregistered.Controls.Add(Me.txtLastName)
        Me.gbUnregistered.Controls.Add(Me.btnRegister)
        Me.gbUnregistered.Controls.Add(Me.txtFirstName)
        Me.gbUnregistered.Controls.Add(Me.lblUnregLastName)
        Me.gbUnregistered.Controls.Add(Me.txtGUID)
        Me.gbUnregistered.Controls.Add(Me.lblUnregFirstName)
        Me.gbUnregistered.Location = New System.Drawing.Point(9, 65)
        Me.gbUnregistered.Name = "gbUnregistered"
        Me.gbUnregistered.Size = New System.Drawing.Size(382, 140)
        Me.gbUnregistered.TabIndex = 1
        Me.gbUnregistered.TabStop = False
        Me.gbUnregistered.Visible = False
        '
        'lblWhyRegister
        '
        Me.lblWhyRegister.AutoSize = True
        Me.lblWhyRegister.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblWhyRegister.ForeColor = System.Drawing.Color.Red
        Me.lblWhyRegister.Location = New System.Drawing.Point(6, 113)
        Me.lblWhyRegister.Name = "lblWhyRegister"
        Me.lblWhyRegister.Size = New System.Drawing.Size(77, 13)
        Me.lblWhyRegister.TabIndex = 8
        Me.lblWhyRegister.Text = "Why Register?"
        '
        'lblRegisteredTitle
        '
        Me.lblRegisteredTitle.Location = New System.Drawing.Point(6, 10)
        Me.lblRegisteredTitle.Name = "lblRegisteredTitle"
        Me.lblRegisteredTitle.Size = New System.Drawing.Size(367, 27)
        Me.lblRegisteredTitle.TabIndex = 7
        Me.lblRegisteredTitle.Text = "To register UMP! you must be connected to the internet and you must enter the in" & _
            "formation below EXACTLY as it was e-mailed to you."
        '
        'lblUnregKey
        '
        Me.lblUnregKey.AutoSize = True
        Me.lblUnregKey.Location = New System.Drawing.Point(6, 91)
        Me.lblUnregKey.Name = "lblUnregKey"
        Me.lblUnregKey.Size = New System.Drawing.Size(87, 13)
        Me.lblUnregKey.TabIndex = 6
        Me.lblUnregKey.Text = "Registration Key:"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(107, 66)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(173, 20)
        Me.txtLastName.TabIndex = 1
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(107, 110)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(173, 23)
        Me.btnRegister.TabIndex = 3
        Me.btnRegister.Text = "Click Here To Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(107, 44)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(173, 20)
        Me.txtFirstName.TabIndex = 0
        '
        'lblUnregLastName
        '
        Me.lblUnregLastName.AutoSize = True
        Me.lblUnregLastName.Location = New System.Drawing.Point(6, 69)
        Me.lblUnregLastName.Name = "lblUnregLastName"
        Me.lblUnregLastName.Size = New System.Drawing.Size(61, 13)
        Me.lblUnregLastName.TabIndex = 2
        Me.lblUnregLastName.Text = "Last Name:"
        '
        'txtGUID
        '
        Me.txtGUID.Location = New System.Drawing.Point(107, 88)
        Me.txtGUID.MaxLength = 40
        Me.txtGUID.Name = "txtGUID"
        Me.txtGUID.Size = New System.Drawing.Size(260, 20)
        Me.txtGUID.TabIndex = 2
        '
        'lblUnregFirstName
        '
        Me.lblUnregFirstName.AutoSize = True
        Me.lblUnregFirstName.Location = New System.Drawing.Point(6, 47)
        Me.lblUnregFirstName.Name = "lblUnregFirstName"
        Me.lblUnregFirstName.Size = New System.Drawing.Size(60, 13)
        Me.lblUnregFirstName.TabIndex = 0
        Me.lblUnregFirstName.Text = "First Name:"
        '
        'bgRegistered
        '
        Me.bgRegistered.Controls.Add(Me.lblRegKey)
        Me.bgRegistered.Controls.Add(Me.lblRegLname)
        Me.bgRegistered.Controls.Add(Me.lblRegFname)
        Me.bgRegistered.Controls.Add(Me.lblRegInfo)
        Me.bgRegistered.Controls.Add(Me.lblKey)
        Me.bgRegistered.Controls.Add(Me.lblLastName)
        Me.bgRegistered.Controls.Add(Me.lblFirstName)
        Me.bgRegistered.Location = New System.Drawing.Point(9, 65)
        Me.bgRegistered.Name = "bgRegistered"
        Me.bgRegistered.Size = New System.Drawing.Size(382, 140)
        Me.bgRegistered.TabIndex = 12
        Me.bgRegistered.TabStop = False
        Me.bgRegistered.Visible = False
        '
        'lblRegKey
        '
        Me.lblRegKey.AutoSize = True
        Me.lblRegKey.Location = New System.Drawing.Point(107, 91)
        Me.lblRegKey.Name = "lblRegKey"
        Me.lblRegKey.Size = New System.Drawing.Size(45, 13)
        Me.lblRegKey.TabIndex = 10
        Me.lblRegKey.Text = "Label17"
        '
        'lblRegLname
        '
        Me.lblRegLname.AutoSize = True
        Me.lblRegLname.Location = New System.Drawing.Point(107, 69)
        Me.lblRegLname.Name = "lblRegLname"
        Me.lblRegLname.Size = New System.Drawing.Size(45, 13)
        Me.lblRegLname.TabIndex = 9
        Me.lblRegLname.Text = "Label17"
        '
        'lblRegFname
        '
        Me.lblRegFname.AutoSize = True
        Me.lblRegFname.Location = New System.Drawing.Point(107, 47)
        Me.lblRegFname.Name = "lblRegFname"
        Me.lblRegFname.Size = New System.Drawing.Size(45, 13)
        Me.lblRegFname.TabIndex = 8
        Me.lblRegFname.Text = "Label17"
        '
        'lblRegInfo
        '
        Me.lblRegInfo.Location = New System.Drawing.Point(6, 10)
        Me.lblRegInfo.Name = "lblRegInfo"
        Me.lblRegInfo.Size = New System.Drawing.Size(367, 27)
        Me.lblRegInfo.TabIndex = 7
        Me.lblRegInfo.Text = "UMP! Media Player has been registered and activated."
        Me.lblRegInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.Location = New System.Drawing.Point(6, 91)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(87, 13)
        Me.lblKey.TabIndex = 6
        Me.lblKey.Text = "Registration Key:"
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.Location = New System.Drawing.Point(6, 69)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(61, 13)
        Me.lblLastName.TabIndex = 2
        Me.lblLastName.Text = "Last Name:"
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Location = New System.Drawing.Point(6, 47)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(60, 13)
        Me.lblFirstName.TabIndex = 0
        Me.lblFirstName.Text = "First Name:"
        '
        'lblVisit
        '
        Me.lblVisit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisit.Location = New System.Drawing.Point(20, 50)
        Me.lblVisit.Name = "lblVisit"
        Me.lblVisit.Size = New System.Drawing.Size(200, 13)
        Me.lblVisit.TabIndex = 11
        Me.lblVisit.Text = "Visit out website for registration info at"
        Me.lblVisit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCopyright
        '
        Me.lblCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(6, 37)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(385, 13)
        Me.lblCopyright.TabIndex = 10
        Me.lblCopyright.Text = "Copyright (c) 2010"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkGetLicense
        '
        Me.lnkGetLicense.AutoSize = True
        Me.lnkGetLicense.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lnkGetLicense.Location = New System.Drawing.Point(220, 50)
        Me.lnkGetLicense.Name = "lnkGetLicense"
        Me.lnkGetLicense.Size = New System.Drawing.Size(139, 13)
        Me.lnkGetLicense.TabIndex = 8
        Me.lnkGetLicense.TabStop = True
        Me.lnkGetLicense.Text = "http://ump.example"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(6, 24)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(385, 13)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.Text = "v1.0.191"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUMPAbout
        '
        Me.lblUMPAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMPAbout.Location = New System.Drawing.Point(6, 11)
        Me.lblUMPAbout.Name = "lblUMPAbout"
        Me.lblUMPAbout.Size = New System.Drawing.Size(385, 13)
        Me.lblUMPAbout.TabIndex = 2
        Me.lblUMPAbout.Text = "UMP! Media Player"
        Me.lblUMPAbout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NNTPConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 265)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NNTPConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "UMP! Configuration"
        Me.TabControl1.ResumeLayout(False)
        Me.tabNewsgroup.ResumeLayout(False)
        Me.tabNewsgroup.PerformLayout()
        Me.gbLoginRequired.ResumeLayout(False)
        Me.gbLoginRequired.PerformLayout()
        Me.tabPreferences.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabLicense.ResumeLayout(False)
        Me.tabLicense.PerformLayout()
        Me.gbUnregistered.ResumeLayout(False)
        Me.gbUnregistered.PerformLayout()
        Me.bgRegistered.ResumeLayout(False)
        Me.bgRegistered.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblUsenet As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblSSL As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblDefaultPort As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabNewsgroup As System.Windows.Forms.TabPage
    Friend WithEvents tabPreferences As System.Windows.Forms.TabPage
    Friend WithEvents tabLicense As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAmazon As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAmazonPleaseSelect As System.Windows.Forms.Label
    Friend WithEvents lblSelectLocale As System.Windows.Forms.Label
    Friend WithEvents cboAmazon As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents lblMusicDirectory As System.Windows.Forms.Label
    Friend WithEvents lblUMPAbout As System.Windows.Forms.Label
    Friend WithEvents gbUnregistered As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnregFirstName As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtGUID As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblUnregLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents lblRegisteredTitle As System.Windows.Forms.Label
    Friend WithEvents lblUnregKey As System.Windows.Forms.Label
    Friend WithEvents lnkGetLicense As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVisit As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents bgRegistered As System.Windows.Forms.GroupBox
    Friend WithEvents lblRegInfo As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents lblRegKey As System.Windows.Forms.Label
    Friend WithEvents lblRegLname As System.Windows.Forms.Label
    Friend WithEvents lblRegFname As System.Windows.Forms.Label
    Friend WithEvents lblSSL2 As System.Windows.Forms.Label
    Friend WithEvents lblWhyRegister As System.Windows.Forms.Label
    Friend WithEvents gbLoginRequired As System.Windows.Forms.GroupBox
    Friend WithEvents chkLoginRequired As System.Windows.Forms.CheckBox
End Class
