Partial Class hTagMonitor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(hTagMonitor))
        Me.lbUserInfo = New System.Windows.Forms.Label()
        Me.ctmnuHelp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTweetUs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEMailUs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoToFAQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.picAddNewTweets = New System.Windows.Forms.PictureBox()
        Me.lbNewTweetsInfo = New System.Windows.Forms.Label()
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.lbDragBar = New System.Windows.Forms.Label()
        Me.chkShowTTips = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picMinimize = New System.Windows.Forms.PictureBox()
        Me.picSBottom = New System.Windows.Forms.PictureBox()
        Me.picSTop = New System.Windows.Forms.PictureBox()
        Me.cmbTUsers = New System.Windows.Forms.ComboBox()
        Me.picAuthenticate = New System.Windows.Forms.PictureBox()
        Me.picTwtUser = New System.Windows.Forms.PictureBox()
        Me.grFilter = New System.Windows.Forms.GroupBox()
        Me.picManagePresets = New System.Windows.Forms.PictureBox()
        Me.opt48h = New System.Windows.Forms.RadioButton()
        Me.opt24h = New System.Windows.Forms.RadioButton()
        Me.opt12h = New System.Windows.Forms.RadioButton()
        Me.picLoadTweets = New System.Windows.Forms.PictureBox()
        Me.lstUsers = New System.Windows.Forms.ListView()
        Me.hdrShow = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.hdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctmnuUserList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmnuULCheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctmnuULUnCheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkLimitTo = New System.Windows.Forms.CheckBox()
        Me.lbrecentCount = New System.Windows.Forms.Label()
        Me.txRecentCount = New System.Windows.Forms.TextBox()
        Me.optRecentCount = New System.Windows.Forms.RadioButton()
        Me.txHashTags = New System.Windows.Forms.TextBox()
        Me.cmbSavedDefs = New System.Windows.Forms.ComboBox()
        Me.chkFilterUsers = New System.Windows.Forms.CheckBox()
        Me.picAddUsers = New System.Windows.Forms.PictureBox()
        Me.lbHashTags = New System.Windows.Forms.Label()
        Me.lbLoadSavedOpt = New System.Windows.Forms.Label()
        Me.ckExclRTs = New System.Windows.Forms.CheckBox()
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.ctmnuTweet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuViewProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTweet = New System.Windows.Forms.ToolStripMenuItem()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.sbarStrip = New System.Windows.Forms.StatusStrip()
        Me.sbarWait = New System.Windows.Forms.ToolStripProgressBar()
        Me.sbarStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarExMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarSpring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarStats = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarClock = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdTweet = New System.Windows.Forms.Button()
        Me.panTweets = New System.Windows.Forms.Panel()
        Me.lbQryInfoHeader = New System.Windows.Forms.Label()
        Me.lbQueryInfo = New System.Windows.Forms.Label()
        Me.panScroll = New System.Windows.Forms.Panel()
        Me.picScroll = New System.Windows.Forms.PictureBox()
        Me.picAbout = New System.Windows.Forms.PictureBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picRegister = New System.Windows.Forms.PictureBox()
        Me.picBuy = New System.Windows.Forms.PictureBox()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.lbUserInfoGroup = New System.Windows.Forms.Label()
        Me.ctmnuHelp.SuspendLayout()
        CType(Me.picAddNewTweets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAuthenticate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTwtUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grFilter.SuspendLayout()
        CType(Me.picManagePresets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoadTweets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmnuUserList.SuspendLayout()
        CType(Me.picAddUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmnuTweet.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sbarStrip.SuspendLayout()
        Me.panTweets.SuspendLayout()
        Me.panScroll.SuspendLayout()
        CType(Me.picScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBuy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbUserInfo
        '
        Me.lbUserInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbUserInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbUserInfo.ContextMenuStrip = Me.ctmnuHelp
        Me.lbUserInfo.Font = New System.Drawing.Font("Segoe UI Semibold", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUserInfo.ForeColor = System.Drawing.Color.SeaGreen
        Me.lbUserInfo.Location = New System.Drawing.Point(89, 85)
        Me.lbUserInfo.Name = "lbUserInfo"
        Me.lbUserInfo.Size = New System.Drawing.Size(284, 44)
        Me.lbUserInfo.TabIndex = 1
        Me.lbUserInfo.Text = "Please connect to Twitter account. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use Twitter button above."
        '
        'ctmnuHelp
        '
        Me.ctmnuHelp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTweetUs, Me.mnuEMailUs, Me.mnuGoToFAQ})
        Me.ctmnuHelp.Name = "ctmnuUserList"
        Me.ctmnuHelp.Size = New System.Drawing.Size(137, 82)
        '
        'mnuTweetUs
        '
        Me.mnuTweetUs.Image = Global.hashTag_Monitor.My.Resources.Resources.mnuTweet20
        Me.mnuTweetUs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuTweetUs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuTweetUs.Name = "mnuTweetUs"
        Me.mnuTweetUs.Size = New System.Drawing.Size(136, 26)
        Me.mnuTweetUs.Text = "Tweet Us"
        '
        'mnuEMailUs
        '
        Me.mnuEMailUs.Image = Global.hashTag_Monitor.My.Resources.Resources.mnuMail20
        Me.mnuEMailUs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuEMailUs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEMailUs.Name = "mnuEMailUs"
        Me.mnuEMailUs.Size = New System.Drawing.Size(136, 26)
        Me.mnuEMailUs.Text = "EMail Us"
        '
        'mnuGoToFAQ
        '
        Me.mnuGoToFAQ.Image = Global.hashTag_Monitor.My.Resources.Resources.mnuHelp20
        Me.mnuGoToFAQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuGoToFAQ.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuGoToFAQ.Name = "mnuGoToFAQ"
        Me.mnuGoToFAQ.Size = New System.Drawing.Size(136, 26)
        Me.mnuGoToFAQ.Text = "Go To FAQ"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "SaveFolder20.png")
        Me.ImageList1.Images.SetKeyName(1, "ConstructionSquare50.png")
        '
        'picAddNewTweets
        '
        Me.picAddNewTweets.BackColor = System.Drawing.Color.Transparent
        Me.picAddNewTweets.ContextMenuStrip = Me.ctmnuHelp
        Me.picAddNewTweets.Image = Global.hashTag_Monitor.My.Resources.Resources.DLoadTweets30
        Me.picAddNewTweets.Location = New System.Drawing.Point(714, 51)
        Me.picAddNewTweets.Name = "picAddNewTweets"
        Me.picAddNewTweets.Size = New System.Drawing.Size(29, 26)
        Me.picAddNewTweets.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAddNewTweets.TabIndex = 6
        Me.picAddNewTweets.TabStop = False
        '
        'lbNewTweetsInfo
        '
        Me.lbNewTweetsInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbNewTweetsInfo.ContextMenuStrip = Me.ctmnuHelp
        Me.lbNewTweetsInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNewTweetsInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(107, Byte), Integer))
        Me.lbNewTweetsInfo.Location = New System.Drawing.Point(392, 53)
        Me.lbNewTweetsInfo.Name = "lbNewTweetsInfo"
        Me.lbNewTweetsInfo.Size = New System.Drawing.Size(316, 22)
        Me.lbNewTweetsInfo.TabIndex = 5
        Me.lbNewTweetsInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoUpdate.ContextMenuStrip = Me.ctmnuHelp
        Me.chkAutoUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoUpdate.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAutoUpdate.Location = New System.Drawing.Point(796, 53)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(137, 21)
        Me.chkAutoUpdate.TabIndex = 81
        Me.chkAutoUpdate.Text = "Auto-Load Tweets"
        Me.chkAutoUpdate.UseVisualStyleBackColor = False
        '
        'lbDragBar
        '
        Me.lbDragBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDragBar.AutoEllipsis = True
        Me.lbDragBar.BackColor = System.Drawing.Color.Transparent
        Me.lbDragBar.ContextMenuStrip = Me.ctmnuHelp
        Me.lbDragBar.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDragBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lbDragBar.Location = New System.Drawing.Point(0, 0)
        Me.lbDragBar.Name = "lbDragBar"
        Me.lbDragBar.Padding = New System.Windows.Forms.Padding(100, 0, 0, 0)
        Me.lbDragBar.Size = New System.Drawing.Size(946, 34)
        Me.lbDragBar.TabIndex = 67
        Me.lbDragBar.Text = "Twitter hashTag Monitor by Fabrikam Software LLC  "
        Me.lbDragBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkShowTTips
        '
        Me.chkShowTTips.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowTTips.AutoSize = True
        Me.chkShowTTips.BackColor = System.Drawing.Color.Transparent
        Me.chkShowTTips.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowTTips.ForeColor = System.Drawing.Color.Black
        Me.chkShowTTips.Location = New System.Drawing.Point(1184, 51)
        Me.chkShowTTips.Name = "chkShowTTips"
        Me.chkShowTTips.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.chkShowTTips.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShowTTips.Size = New System.Drawing.Size(108, 17)
        Me.chkShowTTips.TabIndex = 68
        Me.chkShowTTips.Text = "Show Tool-Tips"
        Me.chkShowTTips.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.ForeColor = System.Drawing.Color.OrangeRed
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'picMinimize
        '
        Me.picMinimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.Image = Global.hashTag_Monitor.My.Resources.Resources.MinimizeSquare50
        Me.picMinimize.Location = New System.Drawing.Point(889, 7)
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.Size = New System.Drawing.Size(23, 23)
        Me.picMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMinimize.TabIndex = 77
        Me.picMinimize.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMinimize, "Minimize" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Minimize/Hide" & _
        " application window.")
        '
        'picSBottom
        '
        Me.picSBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSBottom.BackgroundImage = Global.hashTag_Monitor.My.Resources.Resources.ScrolTipBlend50Bottom
        Me.picSBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSBottom.Location = New System.Drawing.Point(0, 620)
        Me.picSBottom.Margin = New System.Windows.Forms.Padding(0)
        Me.picSBottom.Name = "picSBottom"
        Me.picSBottom.Size = New System.Drawing.Size(12, 50)
        Me.picSBottom.TabIndex = 1
        Me.picSBottom.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSBottom, "Scroll Down One" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scroll Twe" & _
        "ets down by one.")
        '
        'picSTop
        '
        Me.picSTop.BackgroundImage = Global.hashTag_Monitor.My.Resources.Resources.ScrolTipBlend50Top
        Me.picSTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSTop.Location = New System.Drawing.Point(0, -1)
        Me.picSTop.Margin = New System.Windows.Forms.Padding(0)
        Me.picSTop.Name = "picSTop"
        Me.picSTop.Size = New System.Drawing.Size(12, 50)
        Me.picSTop.TabIndex = 2
        Me.picSTop.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSTop, "Scroll Up One" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scroll Twee" & _
        "ts up by one.")
        '
        'cmbTUsers
        '
        Me.cmbTUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTUsers.BackColor = System.Drawing.Color.LightGray
        Me.cmbTUsers.ContextMenuStrip = Me.ctmnuHelp
        Me.cmbTUsers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTUsers.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTUsers.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmbTUsers.FormattingEnabled = True
        Me.cmbTUsers.Location = New System.Drawing.Point(91, 59)
        Me.cmbTUsers.Name = "cmbTUsers"
        Me.cmbTUsers.Size = New System.Drawing.Size(250, 20)
        Me.cmbTUsers.TabIndex = 76
        '
        'picAuthenticate
        '
        Me.picAuthenticate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAuthenticate.BackColor = System.Drawing.Color.Transparent
        Me.picAuthenticate.Image = Global.hashTag_Monitor.My.Resources.Resources.btnTwtUnlock30
        Me.picAuthenticate.Location = New System.Drawing.Point(347, 53)
        Me.picAuthenticate.Name = "picAuthenticate"
        Me.picAuthenticate.Size = New System.Drawing.Size(26, 26)
        Me.picAuthenticate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picAuthenticate.TabIndex = 73
        Me.picAuthenticate.TabStop = False
        '
        'picTwtUser
        '
        Me.picTwtUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picTwtUser.ContextMenuStrip = Me.ctmnuHelp
        Me.picTwtUser.Image = Global.hashTag_Monitor.My.Resources.Resources.TUserAvatar01
        Me.picTwtUser.Location = New System.Drawing.Point(18, 60)
        Me.picTwtUser.Name = "picTwtUser"
        Me.picTwtUser.Size = New System.Drawing.Size(60, 60)
        Me.picTwtUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTwtUser.TabIndex = 72
        Me.picTwtUser.TabStop = False
        '
        'grFilter
        '
        Me.grFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grFilter.BackColor = System.Drawing.Color.Transparent
        Me.grFilter.ContextMenuStrip = Me.ctmnuHelp
        Me.grFilter.Controls.Add(Me.picManagePresets)
        Me.grFilter.Controls.Add(Me.opt48h)
        Me.grFilter.Controls.Add(Me.opt24h)
        Me.grFilter.Controls.Add(Me.opt12h)
        Me.grFilter.Controls.Add(Me.picLoadTweets)
        Me.grFilter.Controls.Add(Me.lstUsers)
        Me.grFilter.Controls.Add(Me.chkLimitTo)
        Me.grFilter.Controls.Add(Me.lbrecentCount)
        Me.grFilter.Controls.Add(Me.txRecentCount)
        Me.grFilter.Controls.Add(Me.optRecentCount)
        Me.grFilter.Controls.Add(Me.txHashTags)
        Me.grFilter.Controls.Add(Me.cmbSavedDefs)
        Me.grFilter.Controls.Add(Me.chkFilterUsers)
        Me.grFilter.Controls.Add(Me.picAddUsers)
        Me.grFilter.Controls.Add(Me.lbHashTags)
        Me.grFilter.Controls.Add(Me.lbLoadSavedOpt)
        Me.grFilter.Controls.Add(Me.ckExclRTs)
        Me.grFilter.Location = New System.Drawing.Point(6, 182)
        Me.grFilter.Name = "grFilter"
        Me.grFilter.Size = New System.Drawing.Size(375, 576)
        Me.grFilter.TabIndex = 30
        Me.grFilter.TabStop = False
        Me.grFilter.Text = "Tweet Search Options"
        '
        'picManagePresets
        '
        Me.picManagePresets.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picManagePresets.Image = Global.hashTag_Monitor.My.Resources.Resources.btnGear26
        Me.picManagePresets.Location = New System.Drawing.Point(344, 32)
        Me.picManagePresets.Name = "picManagePresets"
        Me.picManagePresets.Size = New System.Drawing.Size(26, 26)
        Me.picManagePresets.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picManagePresets.TabIndex = 82
        Me.picManagePresets.TabStop = False
        '
        'opt48h
        '
        Me.opt48h.AutoSize = True
        Me.opt48h.Location = New System.Drawing.Point(155, 130)
        Me.opt48h.Name = "opt48h"
        Me.opt48h.Size = New System.Drawing.Size(66, 17)
        Me.opt48h.TabIndex = 77
        Me.opt48h.TabStop = True
        Me.opt48h.Text = "Last 48h"
        Me.opt48h.UseVisualStyleBackColor = True
        '
        'opt24h
        '
        Me.opt24h.AutoSize = True
        Me.opt24h.Location = New System.Drawing.Point(82, 130)
        Me.opt24h.Name = "opt24h"
        Me.opt24h.Size = New System.Drawing.Size(66, 17)
        Me.opt24h.TabIndex = 76
        Me.opt24h.TabStop = True
        Me.opt24h.Text = "Last 24h"
        Me.opt24h.UseVisualStyleBackColor = True
        '
        'opt12h
        '
        Me.opt12h.AutoSize = True
        Me.opt12h.Checked = True
        Me.opt12h.Location = New System.Drawing.Point(9, 130)
        Me.opt12h.Name = "opt12h"
        Me.opt12h.Size = New System.Drawing.Size(66, 17)
        Me.opt12h.TabIndex = 30
        Me.opt12h.TabStop = True
        Me.opt12h.Text = "Last 12h"
        Me.opt12h.UseVisualStyleBackColor = True
        '
        'picLoadTweets
        '
        Me.picLoadTweets.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLoadTweets.Enabled = False
        Me.picLoadTweets.Image = Global.hashTag_Monitor.My.Resources.Resources.btnRefresh26
        Me.picLoadTweets.Location = New System.Drawing.Point(344, 77)
        Me.picLoadTweets.Name = "picLoadTweets"
        Me.picLoadTweets.Size = New System.Drawing.Size(26, 26)
        Me.picLoadTweets.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLoadTweets.TabIndex = 81
        Me.picLoadTweets.TabStop = False
        '
        'lstUsers
        '
        Me.lstUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstUsers.CheckBoxes = True
        Me.lstUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.hdrShow, Me.hdrName})
        Me.lstUsers.ContextMenuStrip = Me.ctmnuUserList
        Me.lstUsers.FullRowSelect = True
        Me.lstUsers.HideSelection = False
        Me.lstUsers.Location = New System.Drawing.Point(7, 196)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.OwnerDraw = True
        Me.lstUsers.Size = New System.Drawing.Size(362, 374)
        Me.lstUsers.TabIndex = 74
        Me.lstUsers.UseCompatibleStateImageBehavior = False
        Me.lstUsers.View = System.Windows.Forms.View.Details
        '
        'hdrShow
        '
        Me.hdrShow.Text = "SHOW"
        Me.hdrShow.Width = 51
        '
        'hdrName
        '
        Me.hdrName.Text = "USER NAME"
        Me.hdrName.Width = 143
        '
        'ctmnuUserList
        '
        Me.ctmnuUserList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmnuULCheckAll, Me.ctmnuULUnCheckAll})
        Me.ctmnuUserList.Name = "ctmnuUserList"
        Me.ctmnuUserList.Size = New System.Drawing.Size(145, 48)
        '
        'ctmnuULCheckAll
        '
        Me.ctmnuULCheckAll.Name = "ctmnuULCheckAll"
        Me.ctmnuULCheckAll.Size = New System.Drawing.Size(144, 22)
        Me.ctmnuULCheckAll.Text = "Check All"
        '
        'ctmnuULUnCheckAll
        '
        Me.ctmnuULUnCheckAll.Name = "ctmnuULUnCheckAll"
        Me.ctmnuULUnCheckAll.Size = New System.Drawing.Size(144, 22)
        Me.ctmnuULUnCheckAll.Text = "Un-Check All"
        '
        'chkLimitTo
        '
        Me.chkLimitTo.AutoSize = True
        Me.chkLimitTo.Checked = True
        Me.chkLimitTo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLimitTo.Font = New System.Drawing.Font("Segoe UI Semibold", 7.8!, System.Drawing.FontStyle.Bold)
        Me.chkLimitTo.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.chkLimitTo.Location = New System.Drawing.Point(8, 109)
        Me.chkLimitTo.Name = "chkLimitTo"
        Me.chkLimitTo.Size = New System.Drawing.Size(108, 17)
        Me.chkLimitTo.TabIndex = 80
        Me.chkLimitTo.Text = "Limit Tweets To:"
        Me.chkLimitTo.UseVisualStyleBackColor = True
        '
        'lbrecentCount
        '
        Me.lbrecentCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbrecentCount.AutoSize = True
        Me.lbrecentCount.BackColor = System.Drawing.Color.Transparent
        Me.lbrecentCount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbrecentCount.ForeColor = System.Drawing.Color.Black
        Me.lbrecentCount.Location = New System.Drawing.Point(170, 156)
        Me.lbrecentCount.Name = "lbrecentCount"
        Me.lbrecentCount.Size = New System.Drawing.Size(42, 13)
        Me.lbrecentCount.TabIndex = 79
        Me.lbrecentCount.Text = "Tweets"
        '
        'txRecentCount
        '
        Me.txRecentCount.Location = New System.Drawing.Point(103, 153)
        Me.txRecentCount.Name = "txRecentCount"
        Me.txRecentCount.Size = New System.Drawing.Size(61, 22)
        Me.txRecentCount.TabIndex = 30
        Me.txRecentCount.Text = "20"
        '
        'optRecentCount
        '
        Me.optRecentCount.AutoSize = True
        Me.optRecentCount.Location = New System.Drawing.Point(8, 154)
        Me.optRecentCount.Name = "optRecentCount"
        Me.optRecentCount.Size = New System.Drawing.Size(92, 17)
        Me.optRecentCount.TabIndex = 78
        Me.optRecentCount.TabStop = True
        Me.optRecentCount.Text = "Most Recent: "
        Me.optRecentCount.UseVisualStyleBackColor = True
        '
        'txHashTags
        '
        Me.txHashTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txHashTags.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txHashTags.Location = New System.Drawing.Point(8, 78)
        Me.txHashTags.Name = "txHashTags"
        Me.txHashTags.Size = New System.Drawing.Size(333, 25)
        Me.txHashTags.TabIndex = 30
        '
        'cmbSavedDefs
        '
        Me.cmbSavedDefs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSavedDefs.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSavedDefs.FormattingEnabled = True
        Me.cmbSavedDefs.Location = New System.Drawing.Point(7, 32)
        Me.cmbSavedDefs.Name = "cmbSavedDefs"
        Me.cmbSavedDefs.Size = New System.Drawing.Size(334, 23)
        Me.cmbSavedDefs.TabIndex = 30
        '
        'chkFilterUsers
        '
        Me.chkFilterUsers.AutoSize = True
        Me.chkFilterUsers.Checked = True
        Me.chkFilterUsers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterUsers.Font = New System.Drawing.Font("Segoe UI Semibold", 7.8!, System.Drawing.FontStyle.Bold)
        Me.chkFilterUsers.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.chkFilterUsers.Location = New System.Drawing.Point(8, 178)
        Me.chkFilterUsers.Name = "chkFilterUsers"
        Me.chkFilterUsers.Size = New System.Drawing.Size(150, 17)
        Me.chkFilterUsers.TabIndex = 30
        Me.chkFilterUsers.Text = "Show Tweets Only From:"
        Me.chkFilterUsers.UseVisualStyleBackColor = True
        '
        'picAddUsers
        '
        Me.picAddUsers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAddUsers.Image = Global.hashTag_Monitor.My.Resources.Resources.btnTwtUser26
        Me.picAddUsers.Location = New System.Drawing.Point(341, 166)
        Me.picAddUsers.Name = "picAddUsers"
        Me.picAddUsers.Size = New System.Drawing.Size(26, 26)
        Me.picAddUsers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAddUsers.TabIndex = 74
        Me.picAddUsers.TabStop = False
        '
        'lbHashTags
        '
        Me.lbHashTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbHashTags.AutoSize = True
        Me.lbHashTags.BackColor = System.Drawing.Color.Transparent
        Me.lbHashTags.Font = New System.Drawing.Font("Segoe UI Semibold", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lbHashTags.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lbHashTags.Location = New System.Drawing.Point(5, 63)
        Me.lbHashTags.Name = "lbHashTags"
        Me.lbHashTags.Size = New System.Drawing.Size(132, 13)
        Me.lbHashTags.TabIndex = 74
        Me.lbHashTags.Text = "Use Following Hashtags:"
        '
        'lbLoadSavedOpt
        '
        Me.lbLoadSavedOpt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbLoadSavedOpt.AutoSize = True
        Me.lbLoadSavedOpt.BackColor = System.Drawing.Color.Transparent
        Me.lbLoadSavedOpt.Font = New System.Drawing.Font("Segoe UI Semibold", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lbLoadSavedOpt.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lbLoadSavedOpt.Location = New System.Drawing.Point(4, 16)
        Me.lbLoadSavedOpt.Name = "lbLoadSavedOpt"
        Me.lbLoadSavedOpt.Size = New System.Drawing.Size(145, 13)
        Me.lbLoadSavedOpt.TabIndex = 73
        Me.lbLoadSavedOpt.Text = "Load Saved Search Options"
        '
        'ckExclRTs
        '
        Me.ckExclRTs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckExclRTs.AutoSize = True
        Me.ckExclRTs.Checked = True
        Me.ckExclRTs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckExclRTs.Font = New System.Drawing.Font("Segoe UI Semibold", 7.8!, System.Drawing.FontStyle.Bold)
        Me.ckExclRTs.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.ckExclRTs.Location = New System.Drawing.Point(249, 60)
        Me.ckExclRTs.Name = "ckExclRTs"
        Me.ckExclRTs.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ckExclRTs.Size = New System.Drawing.Size(86, 17)
        Me.ckExclRTs.TabIndex = 83
        Me.ckExclRTs.Text = "Exclude RTs"
        Me.ckExclRTs.UseVisualStyleBackColor = True
        '
        'tmrClock
        '
        Me.tmrClock.Interval = 500
        '
        'ctmnuTweet
        '
        Me.ctmnuTweet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewProfile, Me.mnuAddUser, Me.mnuTweet})
        Me.ctmnuTweet.Name = "ctmnuTweet"
        Me.ctmnuTweet.Size = New System.Drawing.Size(141, 82)
        '
        'mnuViewProfile
        '
        Me.mnuViewProfile.Image = Global.hashTag_Monitor.My.Resources.Resources.mnuUser20
        Me.mnuViewProfile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuViewProfile.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuViewProfile.Name = "mnuViewProfile"
        Me.mnuViewProfile.Size = New System.Drawing.Size(140, 26)
        Me.mnuViewProfile.Text = "View Profile"
        '
        'mnuAddUser
        '
        Me.mnuAddUser.Image = Global.hashTag_Monitor.My.Resources.Resources.mnuPlus20
        Me.mnuAddUser.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuAddUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAddUser.Name = "mnuAddUser"
        Me.mnuAddUser.Size = New System.Drawing.Size(140, 26)
        Me.mnuAddUser.Text = "Add User"
        '
        'mnuTweet
        '
        Me.mnuTweet.Image = Global.hashTag_Monitor.My.Resources.Resources.mnuTweet20
        Me.mnuTweet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuTweet.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuTweet.Name = "mnuTweet"
        Me.mnuTweet.Size = New System.Drawing.Size(140, 26)
        Me.mnuTweet.Text = "Tweet"
        '
        'picHelp
        '
        Me.picHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.Image = Global.hashTag_Monitor.My.Resources.Resources.HelpRound50
        Me.picHelp.Location = New System.Drawing.Point(809, 3)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(29, 29)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picHelp.TabIndex = 78
        Me.picHelp.TabStop = False
        '
        'sbarStrip
        '
        Me.sbarStrip.AutoSize = False
        Me.sbarStrip.BackgroundImage = Global.hashTag_Monitor.My.Resources.Resources.BlackGlossy40
        Me.sbarStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.sbarStrip.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbarStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.sbarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbarWait, Me.sbarStatus, Me.sbarExMsg, Me.sbarSpring, Me.sbarStats, Me.sbarClock})
        Me.sbarStrip.Location = New System.Drawing.Point(0, 761)
        Me.sbarStrip.Name = "sbarStrip"
        Me.sbarStrip.Size = New System.Drawing.Size(950, 20)
        Me.sbarStrip.TabIndex = 79
        Me.sbarStrip.Text = "HTagMonitor Stat Strip"
        '
        'sbarWait
        '
        Me.sbarWait.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbarWait.Margin = New System.Windows.Forms.Padding(0)
        Me.sbarWait.MarqueeAnimationSpeed = 20
        Me.sbarWait.Name = "sbarWait"
        Me.sbarWait.Padding = New System.Windows.Forms.Padding(2)
        Me.sbarWait.Size = New System.Drawing.Size(104, 20)
        Me.sbarWait.Step = 20
        Me.sbarWait.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.sbarWait.Visible = False
        '
        'sbarStatus
        '
        Me.sbarStatus.BackColor = System.Drawing.Color.Transparent
        Me.sbarStatus.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.sbarStatus.ForeColor = System.Drawing.Color.Gainsboro
        Me.sbarStatus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbarStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.sbarStatus.Name = "sbarStatus"
        Me.sbarStatus.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.sbarStatus.Size = New System.Drawing.Size(42, 20)
        Me.sbarStatus.Text = "Ready"
        '
        'sbarExMsg
        '
        Me.sbarExMsg.BackColor = System.Drawing.Color.Transparent
        Me.sbarExMsg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sbarExMsg.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.sbarExMsg.ForeColor = System.Drawing.Color.Tomato
        Me.sbarExMsg.Margin = New System.Windows.Forms.Padding(0)
        Me.sbarExMsg.Name = "sbarExMsg"
        Me.sbarExMsg.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.sbarExMsg.Size = New System.Drawing.Size(8, 20)
        Me.sbarExMsg.Visible = False
        '
        'sbarSpring
        '
        Me.sbarSpring.BackColor = System.Drawing.Color.Transparent
        Me.sbarSpring.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbarSpring.ForeColor = System.Drawing.Color.CadetBlue
        Me.sbarSpring.Margin = New System.Windows.Forms.Padding(0)
        Me.sbarSpring.Name = "sbarSpring"
        Me.sbarSpring.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.sbarSpring.Size = New System.Drawing.Size(784, 20)
        Me.sbarSpring.Spring = True
        Me.sbarSpring.Text = "Tweets Loaded:"
        Me.sbarSpring.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sbarStats
        '
        Me.sbarStats.BackColor = System.Drawing.Color.Transparent
        Me.sbarStats.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.sbarStats.ForeColor = System.Drawing.Color.LightBlue
        Me.sbarStats.Margin = New System.Windows.Forms.Padding(0)
        Me.sbarStats.Name = "sbarStats"
        Me.sbarStats.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.sbarStats.Size = New System.Drawing.Size(42, 20)
        Me.sbarStats.Text = "Stats: "
        '
        'sbarClock
        '
        Me.sbarClock.BackColor = System.Drawing.Color.Transparent
        Me.sbarClock.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.sbarClock.ForeColor = System.Drawing.Color.DarkGray
        Me.sbarClock.Margin = New System.Windows.Forms.Padding(0)
        Me.sbarClock.Name = "sbarClock"
        Me.sbarClock.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.sbarClock.Size = New System.Drawing.Size(67, 20)
        Me.sbarClock.Text = "12/11/2012"
        '
        'cmdTweet
        '
        Me.cmdTweet.BackgroundImage = Global.hashTag_Monitor.My.Resources.Resources.Tweet225x44
        Me.cmdTweet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdTweet.Font = New System.Drawing.Font("PicoBlackAl", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTweet.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cmdTweet.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdTweet.ImageIndex = 0
        Me.cmdTweet.Location = New System.Drawing.Point(6, 137)
        Me.cmdTweet.Name = "cmdTweet"
        Me.cmdTweet.Size = New System.Drawing.Size(375, 41)
        Me.cmdTweet.TabIndex = 75
        Me.cmdTweet.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdTweet.UseVisualStyleBackColor = True
        '
        'panTweets
        '
        Me.panTweets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panTweets.AutoScroll = True
        Me.panTweets.BackColor = System.Drawing.Color.Transparent
        Me.panTweets.BackgroundImage = Global.hashTag_Monitor.My.Resources.Resources.NoTweetsRed
        Me.panTweets.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.panTweets.ContextMenuStrip = Me.ctmnuHelp
        Me.panTweets.Controls.Add(Me.lbQryInfoHeader)
        Me.panTweets.Controls.Add(Me.lbQueryInfo)
        Me.panTweets.Controls.Add(Me.panScroll)
        Me.panTweets.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panTweets.Location = New System.Drawing.Point(387, 85)
        Me.panTweets.Name = "panTweets"
        Me.panTweets.Size = New System.Drawing.Size(560, 673)
        Me.panTweets.TabIndex = 2
        '
        'lbQryInfoHeader
        '
        Me.lbQryInfoHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbQryInfoHeader.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbQryInfoHeader.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lbQryInfoHeader.Location = New System.Drawing.Point(4, 4)
        Me.lbQryInfoHeader.Name = "lbQryInfoHeader"
        Me.lbQryInfoHeader.Size = New System.Drawing.Size(541, 19)
        Me.lbQryInfoHeader.TabIndex = 77
        Me.lbQryInfoHeader.Text = "CURRENT SEARCH INFO:"
        Me.lbQryInfoHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbQryInfoHeader.Visible = False
        '
        'lbQueryInfo
        '
        Me.lbQueryInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbQueryInfo.Location = New System.Drawing.Point(5, 38)
        Me.lbQueryInfo.Name = "lbQueryInfo"
        Me.lbQueryInfo.Size = New System.Drawing.Size(538, 630)
        Me.lbQueryInfo.TabIndex = 76
        Me.lbQueryInfo.Visible = False
        '
        'panScroll
        '
        Me.panScroll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panScroll.BackgroundImage = Global.hashTag_Monitor.My.Resources.Resources.ScrollBack
        Me.panScroll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panScroll.Controls.Add(Me.picScroll)
        Me.panScroll.Controls.Add(Me.picSBottom)
        Me.panScroll.Controls.Add(Me.picSTop)
        Me.panScroll.Location = New System.Drawing.Point(547, 0)
        Me.panScroll.Name = "panScroll"
        Me.panScroll.Size = New System.Drawing.Size(12, 669)
        Me.panScroll.TabIndex = 75
        Me.panScroll.Visible = False
        '
        'picScroll
        '
        Me.picScroll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picScroll.Image = Global.hashTag_Monitor.My.Resources.Resources.Scroll
        Me.picScroll.Location = New System.Drawing.Point(0, 20)
        Me.picScroll.Name = "picScroll"
        Me.picScroll.Size = New System.Drawing.Size(12, 50)
        Me.picScroll.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picScroll.TabIndex = 0
        Me.picScroll.TabStop = False
        '
        'picAbout
        '
        Me.picAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAbout.BackColor = System.Drawing.Color.Transparent
        Me.picAbout.Image = Global.hashTag_Monitor.My.Resources.Resources.InfoRound50
        Me.picAbout.Location = New System.Drawing.Point(774, 3)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(29, 29)
        Me.picAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAbout.TabIndex = 71
        Me.picAbout.TabStop = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Image = Global.hashTag_Monitor.My.Resources.Resources.CylaZaShadow
        Me.picLogo.Location = New System.Drawing.Point(37, 3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(63, 28)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 66
        Me.picLogo.TabStop = False
        '
        'picRegister
        '
        Me.picRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picRegister.BackColor = System.Drawing.Color.Transparent
        Me.picRegister.Image = Global.hashTag_Monitor.My.Resources.Resources.LockRound50
        Me.picRegister.Location = New System.Drawing.Point(739, 3)
        Me.picRegister.Name = "picRegister"
        Me.picRegister.Size = New System.Drawing.Size(29, 29)
        Me.picRegister.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRegister.TabIndex = 70
        Me.picRegister.TabStop = False
        '
        'picBuy
        '
        Me.picBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBuy.BackColor = System.Drawing.Color.Transparent
        Me.picBuy.Image = Global.hashTag_Monitor.My.Resources.Resources.BuyRound50
        Me.picBuy.Location = New System.Drawing.Point(704, 3)
        Me.picBuy.Name = "picBuy"
        Me.picBuy.Size = New System.Drawing.Size(29, 29)
        Me.picBuy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBuy.TabIndex = 69
        Me.picBuy.TabStop = False
        '
        'picClose
        '
        Me.picClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.Image = Global.hashTag_Monitor.My.Resources.Resources.ExitSquare50
        Me.picClose.Location = New System.Drawing.Point(918, 7)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(23, 23)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picClose.TabIndex = 65
        Me.picClose.TabStop = False
        '
        'lbUserInfoGroup
        '
        Me.lbUserInfoGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbUserInfoGroup.AutoSize = True
        Me.lbUserInfoGroup.BackColor = System.Drawing.Color.Transparent
        Me.lbUserInfoGroup.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUserInfoGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.lbUserInfoGroup.Location = New System.Drawing.Point(12, 39)
        Me.lbUserInfoGroup.Name = "lbUserInfoGroup"
        Me.lbUserInfoGroup.Size = New System.Drawing.Size(117, 15)
        Me.lbUserInfoGroup.TabIndex = 117
        Me.lbUserInfoGroup.Text = "TWITTER USER INFO"
        '
        'hTagMonitor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(950, 781)
        Me.ContextMenuStrip = Me.ctmnuHelp
        Me.Controls.Add(Me.picAddNewTweets)
        Me.Controls.Add(Me.chkAutoUpdate)
        Me.Controls.Add(Me.lbNewTweetsInfo)
        Me.Controls.Add(Me.lbUserInfoGroup)
        Me.Controls.Add(Me.lbUserInfo)
        Me.Controls.Add(Me.picAuthenticate)
        Me.Controls.Add(Me.cmbTUsers)
        Me.Controls.Add(Me.picTwtUser)
        Me.Controls.Add(Me.sbarStrip)
        Me.Controls.Add(Me.grFilter)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.cmdTweet)
        Me.Controls.Add(Me.panTweets)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.chkShowTTips)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.picAbout)
        Me.Controls.Add(Me.picRegister)
        Me.Controls.Add(Me.picBuy)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.lbDragBar)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(960, 1500)
        Me.Name = "hTagMonitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "hashTag Monitor by Fabrikam Software LLC"
        Me.ctmnuHelp.ResumeLayout(False)
        CType(Me.picAddNewTweets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAuthenticate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTwtUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grFilter.ResumeLayout(False)
        Me.grFilter.PerformLayout()
        CType(Me.picManagePresets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoadTweets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmnuUserList.ResumeLayout(False)
        CType(Me.picAddUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmnuTweet.ResumeLayout(False)
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sbarStrip.ResumeLayout(False)
        Me.sbarStrip.PerformLayout()
        Me.panTweets.ResumeLayout(False)
        Me.panScroll.ResumeLayout(False)
        CType(Me.picScroll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBuy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbUserInfo As System.Windows.Forms.Label
    Friend WithEvents panTweets As System.Windows.Forms.Panel
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Friend WithEvents picRegister As System.Windows.Forms.PictureBox
    Friend WithEvents picBuy As System.Windows.Forms.PictureBox
    Friend WithEvents chkShowTTips As System.Windows.Forms.CheckBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents lbDragBar As System.Windows.Forms.Label
    Friend WithEvents picTwtUser As System.Windows.Forms.PictureBox
    Friend WithEvents picAuthenticate As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grFilter As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSavedDefs As System.Windows.Forms.ComboBox
    Friend WithEvents lbLoadSavedOpt As System.Windows.Forms.Label
    Friend WithEvents txHashTags As System.Windows.Forms.TextBox
    Friend WithEvents lbHashTags As System.Windows.Forms.Label
    Friend WithEvents chkFilterUsers As System.Windows.Forms.CheckBox
    Friend WithEvents lbrecentCount As System.Windows.Forms.Label
    Friend WithEvents txRecentCount As System.Windows.Forms.TextBox
    Friend WithEvents optRecentCount As System.Windows.Forms.RadioButton
    Friend WithEvents opt48h As System.Windows.Forms.RadioButton
    Friend WithEvents opt24h As System.Windows.Forms.RadioButton
    Friend WithEvents opt12h As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chkLimitTo As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents picAddNewTweets As System.Windows.Forms.PictureBox
    Friend WithEvents lbNewTweetsInfo As System.Windows.Forms.Label
    Friend WithEvents picAddUsers As System.Windows.Forms.PictureBox
    Friend WithEvents ctmnuUserList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctmnuULCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmnuULUnCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lstUsers As System.Windows.Forms.ListView
    Friend WithEvents hdrShow As System.Windows.Forms.ColumnHeader
    Friend WithEvents hdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdTweet As System.Windows.Forms.Button
    Friend WithEvents panScroll As System.Windows.Forms.Panel
    Friend WithEvents picScroll As System.Windows.Forms.PictureBox
    Friend WithEvents picSTop As System.Windows.Forms.PictureBox
    Friend WithEvents picSBottom As System.Windows.Forms.PictureBox
    Friend WithEvents picLoadTweets As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTUsers As System.Windows.Forms.ComboBox
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents sbarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents sbarWait As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents sbarStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbarExMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbarSpring As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbarClock As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ctmnuHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTweetUs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEMailUs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGoToFAQ As System.Windows.Forms.ToolStripMenuItem
End Class
