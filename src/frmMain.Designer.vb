<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim CBlendItems1 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints1 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ilButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.tInterval = New System.Windows.Forms.Timer(Me.components)
        Me.lblDuration = New System.Windows.Forms.Label()
        Me.tPlayControl = New System.Windows.Forms.Timer(Me.components)
        Me.tEnabler = New System.Windows.Forms.Timer(Me.components)
        Me.tDownloader = New System.Windows.Forms.Timer(Me.components)
        Me.tIsLoadedControl = New System.Windows.Forms.Timer(Me.components)
        Me.lblDisplayTime = New System.Windows.Forms.Label()
        Me.tbPosition2 = New gTrackBar.gTrackBar()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnRepeat = New System.Windows.Forms.PictureBox()
        Me.tbVol = New gTrackBar.gTrackBar()
        Me.btnStop = New System.Windows.Forms.PictureBox()
        Me.btnPrev = New System.Windows.Forms.PictureBox()
        Me.btnPlay = New System.Windows.Forms.PictureBox()
        Me.btnNext = New System.Windows.Forms.PictureBox()
        Me.timHide = New System.Windows.Forms.Timer(Me.components)
        Me.lblMarquee = New System.Windows.Forms.Label()
        Me.timDisplay = New System.Windows.Forms.Timer(Me.components)
        Me.pnlControlButtons = New System.Windows.Forms.Panel()
        Me.btnCart = New System.Windows.Forms.PictureBox()
        Me.btnConfig = New System.Windows.Forms.PictureBox()
        Me.btnInfo = New System.Windows.Forms.PictureBox()
        Me.btnPlaylist = New System.Windows.Forms.PictureBox()
        Me.timUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.bgUpdater = New System.ComponentModel.BackgroundWorker()
        Me.pgsProgress = New ProgBar.ProgBarPlus()
        Me.bgDownloader = New System.ComponentModel.BackgroundWorker()
        Me.pnlButtons.SuspendLayout()
        CType(Me.btnRepeat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPrev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlControlButtons.SuspendLayout()
        CType(Me.btnCart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPlaylist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ilButtons
        '
        Me.ilButtons.ImageStream = CType(resources.GetObject("ilButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilButtons.TransparentColor = System.Drawing.Color.Silver
        Me.ilButtons.Images.SetKeyName(0, "")
        Me.ilButtons.Images.SetKeyName(1, "")
        Me.ilButtons.Images.SetKeyName(2, "")
        Me.ilButtons.Images.SetKeyName(3, "")
        Me.ilButtons.Images.SetKeyName(4, "")
        '
        'tInterval
        '
        Me.tInterval.Interval = 500
        '
        'lblDuration
        '
        Me.lblDuration.Location = New System.Drawing.Point(243, 170)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(51, 16)
        Me.lblDuration.TabIndex = 24
        Me.lblDuration.Text = "Duration:"
        Me.lblDuration.Visible = False
        '
        'tPlayControl
        '
        Me.tPlayControl.Enabled = True
        '
        'tEnabler
        '
        Me.tEnabler.Enabled = True
        '
        'tDownloader
        '
        Me.tDownloader.Enabled = True
        '
        'tIsLoadedControl
        '
        Me.tIsLoadedControl.Enabled = True
        '
        'lblDisplayTime
        '
        Me.lblDisplayTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDisplayTime.AutoSize = True
        Me.lblDisplayTime.BackColor = System.Drawing.Color.Black
        Me.lblDisplayTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplayTime.ForeColor = System.Drawing.Color.White
        Me.lblDisplayTime.Location = New System.Drawing.Point(260, 0)
        Me.lblDisplayTime.Name = "lblDisplayTime"
        Me.lblDisplayTime.Size = New System.Drawing.Size(34, 13)
        Me.lblDisplayTime.TabIndex = 35
        Me.lblDisplayTime.Text = "00:00"
        Me.lblDisplayTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDisplayTime.Visible = False
        '
        'tbPosition2
        '
        Me.tbPosition2.AButColorA = System.Drawing.Color.CornflowerBlue
        Me.tbPosition2.AButColorB = System.Drawing.Color.Lavender
        Me.tbPosition2.AButColorBorder = System.Drawing.Color.SteelBlue
        Me.tbPosition2.ArrowColorDown = System.Drawing.Color.GhostWhite
        Me.tbPosition2.ArrowColorHover = System.Drawing.Color.DarkBlue
        Me.tbPosition2.ArrowColorUp = System.Drawing.Color.LightSteelBlue
        Me.tbPosition2.BackColor = System.Drawing.Color.Transparent
        Me.tbPosition2.BorderColor = System.Drawing.Color.Black
        Me.tbPosition2.BorderShow = False
        Me.tbPosition2.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tbPosition2.BrushStyle = gTrackBar.gTrackBar.eBrushStyle.Focal
        Me.tbPosition2.ChangeLarge = 5
        Me.tbPosition2.ChangeSmall = 1
        Me.tbPosition2.ColorDown = System.Drawing.Color.CornflowerBlue
        Me.tbPosition2.ColorDownBorder = System.Drawing.Color.DarkSlateBlue
        Me.tbPosition2.ColorDownHiLt = System.Drawing.Color.AliceBlue
        Me.tbPosition2.ColorHover = System.Drawing.Color.RoyalBlue
        Me.tbPosition2.ColorHoverBorder = System.Drawing.Color.Blue
        Me.tbPosition2.ColorHoverHiLt = System.Drawing.Color.White
        Me.tbPosition2.ColorUp = System.Drawing.Color.MediumBlue
        Me.tbPosition2.ColorUpBorder = System.Drawing.Color.DarkBlue
        Me.tbPosition2.ColorUpHiLt = System.Drawing.Color.AliceBlue
        Me.tbPosition2.FloatValue = False
        Me.tbPosition2.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tbPosition2.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.tbPosition2.Label = Nothing
        Me.tbPosition2.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.tbPosition2.LabelColor = System.Drawing.Color.MediumBlue
        Me.tbPosition2.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tbPosition2.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.tbPosition2.LabelShow = False
        Me.tbPosition2.Location = New System.Drawing.Point(-2, -2)
        Me.tbPosition2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbPosition2.MaxValue = 100
        Me.tbPosition2.MinValue = 0
        Me.tbPosition2.Name = "tbPosition2"
        Me.tbPosition2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.tbPosition2.ShowFocus = False
        Me.tbPosition2.Size = New System.Drawing.Size(280, 18)
        Me.tbPosition2.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.tbPosition2.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.tbPosition2.SliderColorHigh = System.Drawing.Color.Black
        Me.tbPosition2.SliderColorLow = System.Drawing.Color.Orange
        Me.tbPosition2.SliderFocalPt = CType(resources.GetObject("tbPosition2.SliderFocalPt"), System.Drawing.PointF)
        Me.tbPosition2.SliderHighlightPt = CType(resources.GetObject("tbPosition2.SliderHighlightPt"), System.Drawing.PointF)
        Me.tbPosition2.SliderImage = Nothing
        Me.tbPosition2.SliderShape = gTrackBar.gTrackBar.eShape.Bar
        Me.tbPosition2.SliderSize = New System.Drawing.Size(8, 8)
        Me.tbPosition2.SliderWidthHigh = 2
        Me.tbPosition2.SliderWidthLow = 2
        Me.tbPosition2.TabIndex = 40
        Me.tbPosition2.TickColor = System.Drawing.Color.DarkGray
        Me.tbPosition2.TickInterval = 10
        Me.tbPosition2.TickType = gTrackBar.gTrackBar.eTickType.X1Y1
        Me.tbPosition2.TickWidth = 5
        Me.tbPosition2.UpDownAutoWidth = False
        Me.tbPosition2.UpDownShow = False
        Me.tbPosition2.UpDownWidth = 30
        Me.tbPosition2.Value = 1
        Me.tbPosition2.ValueBox = gTrackBar.gTrackBar.eValueBox.Hide
        Me.tbPosition2.ValueBoxBackColor = System.Drawing.Color.White
        Me.tbPosition2.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.tbPosition2.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.tbPosition2.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.tbPosition2.ValueBoxShape = gTrackBar.gTrackBar.eShape.Round
        Me.tbPosition2.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnlButtons.Controls.Add(Me.btnRepeat)
        Me.pnlButtons.Controls.Add(Me.tbVol)
        Me.pnlButtons.Controls.Add(Me.btnStop)
        Me.pnlButtons.Controls.Add(Me.tbPosition2)
        Me.pnlButtons.Controls.Add(Me.btnPrev)
        Me.pnlButtons.Controls.Add(Me.btnPlay)
        Me.pnlButtons.Controls.Add(Me.btnNext)
        Me.pnlButtons.Location = New System.Drawing.Point(12, 198)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(270, 64)
        Me.pnlButtons.TabIndex = 41
        '
        'btnRepeat
        '
        Me.btnRepeat.Image = Global.UMP.My.Resources.Resources.repeat
        Me.btnRepeat.Location = New System.Drawing.Point(208, 28)
        Me.btnRepeat.Name = "btnRepeat"
        Me.btnRepeat.Size = New System.Drawing.Size(24, 24)
        Me.btnRepeat.TabIndex = 42
        Me.btnRepeat.TabStop = False
        Me.btnRepeat.Tag = "0"
        Me.btnRepeat.Visible = False
        '
        'tbVol
        '
        Me.tbVol.AButColorA = System.Drawing.Color.CornflowerBlue
        Me.tbVol.AButColorB = System.Drawing.Color.Lavender
        Me.tbVol.AButColorBorder = System.Drawing.Color.SteelBlue
        Me.tbVol.ArrowColorDown = System.Drawing.Color.GhostWhite
        Me.tbVol.ArrowColorHover = System.Drawing.Color.DarkBlue
        Me.tbVol.ArrowColorUp = System.Drawing.Color.LightSteelBlue
        Me.tbVol.BackColor = System.Drawing.Color.Transparent
        Me.tbVol.BorderColor = System.Drawing.Color.Black
        Me.tbVol.BorderShow = False
        Me.tbVol.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tbVol.BrushStyle = gTrackBar.gTrackBar.eBrushStyle.Focal
        Me.tbVol.ChangeLarge = 1
        Me.tbVol.ChangeSmall = 1
        Me.tbVol.ColorDown = System.Drawing.Color.CornflowerBlue
        Me.tbVol.ColorDownBorder = System.Drawing.Color.DarkSlateBlue
        Me.tbVol.ColorDownHiLt = System.Drawing.Color.AliceBlue
        Me.tbVol.ColorHover = System.Drawing.Color.RoyalBlue
        Me.tbVol.ColorHoverBorder = System.Drawing.Color.Blue
        Me.tbVol.ColorHoverHiLt = System.Drawing.Color.White
        Me.tbVol.ColorUp = System.Drawing.Color.MediumBlue
        Me.tbVol.ColorUpBorder = System.Drawing.Color.DarkBlue
        Me.tbVol.ColorUpHiLt = System.Drawing.Color.AliceBlue
        Me.tbVol.FloatValue = False
        Me.tbVol.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tbVol.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.tbVol.Label = Nothing
        Me.tbVol.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.tbVol.LabelColor = System.Drawing.Color.MediumBlue
        Me.tbVol.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tbVol.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.tbVol.LabelShow = False
        Me.tbVol.Location = New System.Drawing.Point(250, 16)
        Me.tbVol.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbVol.MaxValue = 100
        Me.tbVol.MinValue = 0
        Me.tbVol.Name = "tbVol"
        Me.tbVol.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbVol.ShowFocus = False
        Me.tbVol.Size = New System.Drawing.Size(18, 58)
        Me.tbVol.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.tbVol.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.tbVol.SliderColorHigh = System.Drawing.Color.Transparent
        Me.tbVol.SliderColorLow = System.Drawing.Color.Orange
        Me.tbVol.SliderFocalPt = CType(resources.GetObject("tbVol.SliderFocalPt"), System.Drawing.PointF)
        Me.tbVol.SliderHighlightPt = CType(resources.GetObject("tbVol.SliderHighlightPt"), System.Drawing.PointF)
        Me.tbVol.SliderImage = Nothing
        Me.tbVol.SliderShape = gTrackBar.gTrackBar.eShape.Bar
        Me.tbVol.SliderSize = New System.Drawing.Size(8, 8)
        Me.tbVol.SliderWidthHigh = 1
        Me.tbVol.SliderWidthLow = 1
        Me.tbVol.TabIndex = 41
        Me.tbVol.TickColor = System.Drawing.Color.DarkGray
        Me.tbVol.TickInterval = 10
        Me.tbVol.TickType = gTrackBar.gTrackBar.eTickType.X1Y1
        Me.tbVol.TickWidth = 5
        Me.tbVol.UpDownAutoWidth = False
        Me.tbVol.UpDownShow = False
        Me.tbVol.UpDownWidth = 30
        Me.tbVol.Value = 100
        Me.tbVol.ValueBox = gTrackBar.gTrackBar.eValueBox.Hide
        Me.tbVol.ValueBoxBackColor = System.Drawing.Color.White
        Me.tbVol.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.tbVol.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.tbVol.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.tbVol.ValueBoxShape = gTrackBar.gTrackBar.eShape.Round
        Me.tbVol.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'btnStop
        '
        Me.btnStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop.Image = Global.UMP.My.Resources.Resources.media_stop
        Me.btnStop.Location = New System.Drawing.Point(51, 28)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(24, 24)
        Me.btnStop.TabIndex = 3
        Me.btnStop.TabStop = False
        '
        'btnPrev
        '
        Me.btnPrev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrev.Image = Global.UMP.My.Resources.Resources.media_prev
        Me.btnPrev.Location = New System.Drawing.Point(76, 28)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(24, 24)
        Me.btnPrev.TabIndex = 2
        Me.btnPrev.TabStop = False
        '
        'btnPlay
        '
        Me.btnPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlay.Image = Global.UMP.My.Resources.Resources.media_play
        Me.btnPlay.Location = New System.Drawing.Point(106, 16)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(48, 48)
        Me.btnPlay.TabIndex = 1
        Me.btnPlay.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNext.Image = Global.UMP.My.Resources.Resources.media_next
        Me.btnNext.Location = New System.Drawing.Point(160, 28)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(24, 24)
        Me.btnNext.TabIndex = 0
        Me.btnNext.TabStop = False
        '
        'timHide
        '
        Me.timHide.Enabled = True
        Me.timHide.Interval = 5000
        '
        'lblMarquee
        '
        Me.lblMarquee.BackColor = System.Drawing.Color.Black
        Me.lblMarquee.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMarquee.ForeColor = System.Drawing.Color.White
        Me.lblMarquee.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMarquee.Location = New System.Drawing.Point(0, 0)
        Me.lblMarquee.Name = "lblMarquee"
        Me.lblMarquee.Size = New System.Drawing.Size(294, 16)
        Me.lblMarquee.TabIndex = 42
        Me.lblMarquee.Text = "Label1"
        Me.lblMarquee.UseMnemonic = False
        Me.lblMarquee.Visible = False
        '
        'timDisplay
        '
        Me.timDisplay.Enabled = True
        Me.timDisplay.Interval = 4000
        '
        'pnlControlButtons
        '
        Me.pnlControlButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnlControlButtons.Controls.Add(Me.btnCart)
        Me.pnlControlButtons.Controls.Add(Me.btnConfig)
        Me.pnlControlButtons.Controls.Add(Me.btnInfo)
        Me.pnlControlButtons.Controls.Add(Me.btnPlaylist)
        Me.pnlControlButtons.Location = New System.Drawing.Point(266, 19)
        Me.pnlControlButtons.Name = "pnlControlButtons"
        Me.pnlControlButtons.Size = New System.Drawing.Size(24, 110)
        Me.pnlControlButtons.TabIndex = 47
        '
        'btnCart
        '
        Me.btnCart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCart.Image = Global.UMP.My.Resources.Resources.Cart3
        Me.btnCart.Location = New System.Drawing.Point(0, 78)
        Me.btnCart.Name = "btnCart"
        Me.btnCart.Size = New System.Drawing.Size(24, 24)
        Me.btnCart.TabIndex = 49
        Me.btnCart.TabStop = False
        Me.btnCart.Visible = False
        '
        'btnConfig
        '
        Me.btnConfig.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConfig.Image = Global.UMP.My.Resources.Resources.config
        Me.btnConfig.Location = New System.Drawing.Point(0, 52)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(24, 24)
        Me.btnConfig.TabIndex = 48
        Me.btnConfig.TabStop = False
        '
        'btnInfo
        '
        Me.btnInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInfo.Image = Global.UMP.My.Resources.Resources.Info
        Me.btnInfo.Location = New System.Drawing.Point(0, 26)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(24, 24)
        Me.btnInfo.TabIndex = 47
        Me.btnInfo.TabStop = False
        Me.btnInfo.Visible = False
        '
        'btnPlaylist
        '
        Me.btnPlaylist.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPlaylist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlaylist.Image = Global.UMP.My.Resources.Resources.library24
        Me.btnPlaylist.Location = New System.Drawing.Point(0, 0)
        Me.btnPlaylist.Name = "btnPlaylist"
        Me.btnPlaylist.Size = New System.Drawing.Size(24, 24)
        Me.btnPlaylist.TabIndex = 46
        Me.btnPlaylist.TabStop = False
        '
        'timUpdate
        '
        Me.timUpdate.Interval = 3600000
        '
        'bgUpdater
        '
        Me.bgUpdater.WorkerSupportsCancellation = True
        '
        'pgsProgress
        '
        Me.pgsProgress.BarBackColor = System.Drawing.Color.Transparent
        CBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(139, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(19, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(0, Byte), Integer))}
        CBlendItems1.iPoint = New Single() {0.0!, 1.0!}
        Me.pgsProgress.BarColorBlend = CBlendItems1
        Me.pgsProgress.BarColorSolid = System.Drawing.Color.Silver
        Me.pgsProgress.BarColorSolidB = System.Drawing.Color.White
        Me.pgsProgress.BarLength = ProgBar.ProgBarPlus.eBarLength.Percent
        Me.pgsProgress.BarLengthValue = CShort(25)
        Me.pgsProgress.BarPadding = New System.Windows.Forms.Padding(0)
        Me.pgsProgress.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.pgsProgress.BarStyleHatch = System.Drawing.Drawing2D.HatchStyle.SmallCheckerBoard
        Me.pgsProgress.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pgsProgress.BarStyleTexture = Nothing
        Me.pgsProgress.BarStyleWrapMode = System.Drawing.Drawing2D.WrapMode.Clamp
        Me.pgsProgress.BarType = ProgBar.ProgBarPlus.eBarType.Simple
        Me.pgsProgress.BorderColor = System.Drawing.Color.MediumBlue
        Me.pgsProgress.BorderWidth = CShort(0)
        Me.pgsProgress.Corners.All = CShort(0)
        Me.pgsProgress.Corners.LowerLeft = CShort(0)
        Me.pgsProgress.Corners.LowerRight = CShort(0)
        Me.pgsProgress.Corners.UpperLeft = CShort(0)
        Me.pgsProgress.Corners.UpperRight = CShort(0)
        Me.pgsProgress.CornersApply = ProgBar.ProgBarPlus.eCornersApply.Bar
        Me.pgsProgress.CylonInterval = CShort(1)
        Me.pgsProgress.CylonMove = 5.0!
        Me.pgsProgress.FillDirection = ProgBar.ProgBarPlus.eFillDirection.LeftToRight
        CFocalPoints1.CenterPoint = CType(resources.GetObject("CFocalPoints1.CenterPoint"), System.Drawing.PointF)
        CFocalPoints1.FocusScales = CType(resources.GetObject("CFocalPoints1.FocusScales"), System.Drawing.PointF)
        Me.pgsProgress.FocalPoints = CFocalPoints1
        Me.pgsProgress.ForeColor = System.Drawing.Color.White
        Me.pgsProgress.Location = New System.Drawing.Point(0, 263)
        Me.pgsProgress.Name = "pgsProgress"
        Me.pgsProgress.Orientation = ProgBar.ProgBarPlus.eOrientation.Horizontal
        Me.pgsProgress.Shape = ProgBar.ProgBarPlus.eShape.Rectangle
        Me.pgsProgress.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.pgsProgress.ShapeTextRotate = ProgBar.ProgBarPlus.eRotateText.RotateNoneFlipNone
        Me.pgsProgress.Size = New System.Drawing.Size(300, 15)
        Me.pgsProgress.TabIndex = 49
        Me.pgsProgress.TextAlignment = System.Drawing.StringAlignment.Near
        Me.pgsProgress.TextAlignmentVert = System.Drawing.StringAlignment.Center
        Me.pgsProgress.TextPlacement = ProgBar.ProgBarPlus.eTextPlacement.Bar
        Me.pgsProgress.TextRotate = ProgBar.ProgBarPlus.eRotateText.RotateNoneFlipNone
        Me.pgsProgress.TextShow = ProgBar.ProgBarPlus.eTextShow.Both
        Me.pgsProgress.TextValue = "Loading"
        Me.pgsProgress.Value = 25
        Me.pgsProgress.Visible = False
        '
        'bgDownloader
        '
        Me.bgDownloader.WorkerReportsProgress = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(294, 276)
        Me.Controls.Add(Me.pgsProgress)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.lblDisplayTime)
        Me.Controls.Add(Me.pnlControlButtons)
        Me.Controls.Add(Me.lblMarquee)
        Me.Controls.Add(Me.lblDuration)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "UMP! Media Player"
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.btnRepeat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPrev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlControlButtons.ResumeLayout(False)
        CType(Me.btnCart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPlaylist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ilButtons As System.Windows.Forms.ImageList
    Private WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents tPlayControl As System.Windows.Forms.Timer
    Friend WithEvents tEnabler As System.Windows.Forms.Timer
    Friend WithEvents tDownloader As System.Windows.Forms.Timer
    Friend WithEvents tIsLoadedControl As System.Windows.Forms.Timer
    Friend WithEvents lblDisplayTime As System.Windows.Forms.Label
    Friend WithEvents tbPosition2 As gTrackBar.gTrackBar
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.PictureBox
    Friend WithEvents btnPrev As System.Windows.Forms.PictureBox
    Friend WithEvents btnStop As System.Windows.Forms.PictureBox
    Friend WithEvents timHide As System.Windows.Forms.Timer
    Friend WithEvents tbVol As gTrackBar.gTrackBar
    Friend WithEvents lblMarquee As System.Windows.Forms.Label
    Friend WithEvents timDisplay As System.Windows.Forms.Timer
    Friend WithEvents btnPlaylist As System.Windows.Forms.PictureBox
    Friend WithEvents pnlControlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnConfig As System.Windows.Forms.PictureBox
    Friend WithEvents btnInfo As System.Windows.Forms.PictureBox
    Friend WithEvents btnCart As System.Windows.Forms.PictureBox
    Friend WithEvents btnRepeat As System.Windows.Forms.PictureBox
    Friend WithEvents timUpdate As System.Windows.Forms.Timer
    Friend WithEvents bgUpdater As System.ComponentModel.BackgroundWorker
    Public WithEvents btnPlay As System.Windows.Forms.PictureBox
    Public WithEvents tInterval As System.Windows.Forms.Timer
    Public WithEvents pgsProgress As ProgBar.ProgBarPlus
    Friend WithEvents bgDownloader As System.ComponentModel.BackgroundWorker
End Class
