<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addUserWizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(addUserWizard))
        Me.lstUsers = New System.Windows.Forms.ListView()
        Me.hdrShow = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.hdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctmnuUserList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmnuULCheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctmnuULUnCheckAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctmnuULRemoveAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.grUserLists = New System.Windows.Forms.GroupBox()
        Me.lbListInfo = New System.Windows.Forms.Label()
        Me.lstTUserLists = New System.Windows.Forms.ListView()
        Me.hdrLName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.hdrMCount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdImportList = New System.Windows.Forms.Button()
        Me.imgList60 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSaveAndExit = New System.Windows.Forms.Button()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.sbarStripTAFW = New System.Windows.Forms.StatusStrip()
        Me.sbarWait = New System.Windows.Forms.ToolStripProgressBar()
        Me.sbarStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarExMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarSpring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.panTwtUser = New System.Windows.Forms.Panel()
        Me.picTwtUser = New System.Windows.Forms.PictureBox()
        Me.txNewUser = New System.Windows.Forms.TextBox()
        Me.picValidateUser = New System.Windows.Forms.PictureBox()
        Me.grUserInfo = New System.Windows.Forms.GroupBox()
        Me.lbUserInfo = New System.Windows.Forms.Label()
        Me.imgList30 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdRemUser = New System.Windows.Forms.Button()
        Me.cmdAddUser = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lbDragBar = New System.Windows.Forms.Label()
        Me.ctmnuUserList.SuspendLayout()
        Me.grUserLists.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sbarStripTAFW.SuspendLayout()
        Me.panTwtUser.SuspendLayout()
        CType(Me.picTwtUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picValidateUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grUserInfo.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstUsers
        '
        Me.lstUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUsers.CheckBoxes = True
        Me.lstUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.hdrShow, Me.hdrName})
        Me.lstUsers.ContextMenuStrip = Me.ctmnuUserList
        Me.lstUsers.FullRowSelect = True
        Me.lstUsers.HideSelection = False
        Me.lstUsers.Location = New System.Drawing.Point(9, 48)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.OwnerDraw = True
        Me.lstUsers.Size = New System.Drawing.Size(269, 421)
        Me.lstUsers.TabIndex = 75
        Me.lstUsers.UseCompatibleStateImageBehavior = False
        Me.lstUsers.View = System.Windows.Forms.View.Details
        '
        'hdrShow
        '
        Me.hdrShow.Text = "SHOW"
        '
        'hdrName
        '
        Me.hdrName.Text = "USER NAME"
        Me.hdrName.Width = 143
        '
        'ctmnuUserList
        '
        Me.ctmnuUserList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmnuULCheckAll, Me.ctmnuULUnCheckAll, Me.ToolStripSeparator1, Me.ctmnuULRemoveAll})
        Me.ctmnuUserList.Name = "ctmnuUserList"
        Me.ctmnuUserList.Size = New System.Drawing.Size(145, 76)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(141, 6)
        '
        'ctmnuULRemoveAll
        '
        Me.ctmnuULRemoveAll.Name = "ctmnuULRemoveAll"
        Me.ctmnuULRemoveAll.Size = New System.Drawing.Size(144, 22)
        Me.ctmnuULRemoveAll.Text = "Remove All"
        '
        'grUserLists
        '
        Me.grUserLists.BackColor = System.Drawing.Color.Transparent
        Me.grUserLists.Controls.Add(Me.lbListInfo)
        Me.grUserLists.Controls.Add(Me.lstTUserLists)
        Me.grUserLists.Controls.Add(Me.cmdImportList)
        Me.grUserLists.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grUserLists.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grUserLists.Location = New System.Drawing.Point(284, 210)
        Me.grUserLists.Name = "grUserLists"
        Me.grUserLists.Size = New System.Drawing.Size(499, 256)
        Me.grUserLists.TabIndex = 77
        Me.grUserLists.TabStop = False
        Me.grUserLists.Text = "TWITTER USER LISTS   (Use Twitter to Create/Delete Or Manage your lists)"
        '
        'lbListInfo
        '
        Me.lbListInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbListInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbListInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbListInfo.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lbListInfo.Location = New System.Drawing.Point(257, 18)
        Me.lbListInfo.Name = "lbListInfo"
        Me.lbListInfo.Size = New System.Drawing.Size(236, 168)
        Me.lbListInfo.TabIndex = 79
        Me.lbListInfo.Text = vbCrLf & vbCrLf & "List / Member information" & vbCrLf & "and networks size." & vbCrLf & vbCrLf & "Pl" & _
    "ease select a list to see the details."
        '
        'lstTUserLists
        '
        Me.lstTUserLists.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTUserLists.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.hdrLName, Me.hdrMCount})
        Me.lstTUserLists.ForeColor = System.Drawing.Color.Silver
        Me.lstTUserLists.FullRowSelect = True
        Me.lstTUserLists.HideSelection = False
        Me.lstTUserLists.Location = New System.Drawing.Point(6, 21)
        Me.lstTUserLists.Name = "lstTUserLists"
        Me.lstTUserLists.OwnerDraw = True
        Me.lstTUserLists.Size = New System.Drawing.Size(245, 229)
        Me.lstTUserLists.TabIndex = 78
        Me.lstTUserLists.UseCompatibleStateImageBehavior = False
        Me.lstTUserLists.View = System.Windows.Forms.View.Details
        '
        'hdrLName
        '
        Me.hdrLName.Text = "NAME"
        Me.hdrLName.Width = 146
        '
        'hdrMCount
        '
        Me.hdrMCount.Text = "MEMBERS"
        Me.hdrMCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.hdrMCount.Width = 85
        '
        'cmdImportList
        '
        Me.cmdImportList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportList.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportList.ForeColor = System.Drawing.Color.Navy
        Me.cmdImportList.ImageKey = "UpdateList50.png"
        Me.cmdImportList.ImageList = Me.imgList60
        Me.cmdImportList.Location = New System.Drawing.Point(257, 190)
        Me.cmdImportList.Name = "cmdImportList"
        Me.cmdImportList.Size = New System.Drawing.Size(238, 60)
        Me.cmdImportList.TabIndex = 77
        Me.cmdImportList.Text = "IMPORT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TWITTER LIST"
        Me.cmdImportList.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdImportList.UseVisualStyleBackColor = True
        '
        'imgList60
        '
        Me.imgList60.ImageStream = CType(resources.GetObject("imgList60.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList60.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList60.Images.SetKeyName(0, "UpdateList.png")
        Me.imgList60.Images.SetKeyName(1, "OKGreen50.png")
        Me.imgList60.Images.SetKeyName(2, "CheckRound50Green.png")
        Me.imgList60.Images.SetKeyName(3, "UpdateList50.png")
        '
        'cmdSaveAndExit
        '
        Me.cmdSaveAndExit.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAndExit.ForeColor = System.Drawing.Color.Green
        Me.cmdSaveAndExit.ImageKey = "CheckRound50Green.png"
        Me.cmdSaveAndExit.ImageList = Me.imgList60
        Me.cmdSaveAndExit.Location = New System.Drawing.Point(633, 148)
        Me.cmdSaveAndExit.Name = "cmdSaveAndExit"
        Me.cmdSaveAndExit.Size = New System.Drawing.Size(153, 60)
        Me.cmdSaveAndExit.TabIndex = 78
        Me.cmdSaveAndExit.Text = "SAVE LIST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AND EXIT"
        Me.cmdSaveAndExit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdSaveAndExit.UseVisualStyleBackColor = True
        '
        'picClose
        '
        Me.picClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.Image = My.Resources.Resources.ExitSquare50
        Me.picClose.Location = New System.Drawing.Point(759, 8)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(23, 23)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picClose.TabIndex = 80
        Me.picClose.TabStop = False
        '
        'sbarStripTAFW
        '
        Me.sbarStripTAFW.BackgroundImage = My.Resources.Resources.BlackGlossy40
        Me.sbarStripTAFW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.sbarStripTAFW.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbarWait, Me.sbarStatus, Me.sbarExMsg, Me.sbarSpring})
        Me.sbarStripTAFW.Location = New System.Drawing.Point(0, 475)
        Me.sbarStripTAFW.Name = "sbarStripTAFW"
        Me.sbarStripTAFW.Size = New System.Drawing.Size(790, 25)
        Me.sbarStripTAFW.SizingGrip = False
        Me.sbarStripTAFW.TabIndex = 79
        Me.sbarStripTAFW.Text = "StatusStrip1"
        '
        'sbarWait
        '
        Me.sbarWait.Name = "sbarWait"
        Me.sbarWait.Size = New System.Drawing.Size(100, 19)
        Me.sbarWait.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.sbarWait.Visible = False
        '
        'sbarStatus
        '
        Me.sbarStatus.ForeColor = System.Drawing.Color.Gainsboro
        Me.sbarStatus.Name = "sbarStatus"
        Me.sbarStatus.Size = New System.Drawing.Size(39, 20)
        Me.sbarStatus.Text = "Ready"
        '
        'sbarExMsg
        '
        Me.sbarExMsg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sbarExMsg.ForeColor = System.Drawing.Color.Tomato
        Me.sbarExMsg.Name = "sbarExMsg"
        Me.sbarExMsg.Size = New System.Drawing.Size(4, 20)
        Me.sbarExMsg.Visible = False
        '
        'sbarSpring
        '
        Me.sbarSpring.ForeColor = System.Drawing.Color.LightBlue
        Me.sbarSpring.Name = "sbarSpring"
        Me.sbarSpring.Size = New System.Drawing.Size(599, 20)
        Me.sbarSpring.Spring = True
        Me.sbarSpring.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panTwtUser
        '
        Me.panTwtUser.BackColor = System.Drawing.Color.Transparent
        Me.panTwtUser.BackgroundImage = CType(resources.GetObject("panTwtUser.BackgroundImage"), System.Drawing.Image)
        Me.panTwtUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panTwtUser.Controls.Add(Me.picTwtUser)
        Me.panTwtUser.Location = New System.Drawing.Point(6, 19)
        Me.panTwtUser.Name = "panTwtUser"
        Me.panTwtUser.Size = New System.Drawing.Size(50, 50)
        Me.panTwtUser.TabIndex = 30
        '
        'picTwtUser
        '
        Me.picTwtUser.Image = My.Resources.Resources.TUserAvatar01
        Me.picTwtUser.Location = New System.Drawing.Point(3, 3)
        Me.picTwtUser.Name = "picTwtUser"
        Me.picTwtUser.Size = New System.Drawing.Size(42, 42)
        Me.picTwtUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTwtUser.TabIndex = 72
        Me.picTwtUser.TabStop = False
        '
        'txNewUser
        '
        Me.txNewUser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNewUser.Location = New System.Drawing.Point(284, 145)
        Me.txNewUser.Name = "txNewUser"
        Me.txNewUser.Size = New System.Drawing.Size(310, 25)
        Me.txNewUser.TabIndex = 83
        '
        'picValidateUser
        '
        Me.picValidateUser.BackColor = System.Drawing.Color.Transparent
        Me.picValidateUser.Enabled = False
        Me.picValidateUser.Image = My.Resources.Resources.CheckSquare50Green_Inactive
        Me.picValidateUser.Location = New System.Drawing.Point(599, 144)
        Me.picValidateUser.Name = "picValidateUser"
        Me.picValidateUser.Size = New System.Drawing.Size(28, 28)
        Me.picValidateUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picValidateUser.TabIndex = 84
        Me.picValidateUser.TabStop = False
        '
        'grUserInfo
        '
        Me.grUserInfo.BackColor = System.Drawing.Color.Transparent
        Me.grUserInfo.Controls.Add(Me.lbUserInfo)
        Me.grUserInfo.Controls.Add(Me.panTwtUser)
        Me.grUserInfo.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grUserInfo.Location = New System.Drawing.Point(284, 48)
        Me.grUserInfo.Name = "grUserInfo"
        Me.grUserInfo.Size = New System.Drawing.Size(499, 95)
        Me.grUserInfo.TabIndex = 82
        Me.grUserInfo.TabStop = False
        Me.grUserInfo.Text = "Twitter User Info"
        '
        'lbUserInfo
        '
        Me.lbUserInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbUserInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbUserInfo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUserInfo.ForeColor = System.Drawing.Color.SeaGreen
        Me.lbUserInfo.Location = New System.Drawing.Point(57, 17)
        Me.lbUserInfo.Name = "lbUserInfo"
        Me.lbUserInfo.Size = New System.Drawing.Size(436, 71)
        Me.lbUserInfo.TabIndex = 1
        '
        'imgList30
        '
        Me.imgList30.ImageStream = CType(resources.GetObject("imgList30.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList30.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList30.Images.SetKeyName(0, "MinusSquare50Red.png")
        Me.imgList30.Images.SetKeyName(1, "PlusSquare50Green.png")
        '
        'cmdRemUser
        '
        Me.cmdRemUser.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemUser.ForeColor = System.Drawing.Color.DarkRed
        Me.cmdRemUser.ImageKey = "MinusSquare50Red.png"
        Me.cmdRemUser.ImageList = Me.imgList30
        Me.cmdRemUser.Location = New System.Drawing.Point(284, 171)
        Me.cmdRemUser.Name = "cmdRemUser"
        Me.cmdRemUser.Size = New System.Drawing.Size(170, 38)
        Me.cmdRemUser.TabIndex = 85
        Me.cmdRemUser.Text = "REMOVE USER"
        Me.cmdRemUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdRemUser.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdRemUser.UseVisualStyleBackColor = True
        '
        'cmdAddUser
        '
        Me.cmdAddUser.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddUser.ForeColor = System.Drawing.Color.Green
        Me.cmdAddUser.ImageKey = "PlusSquare50Green.png"
        Me.cmdAddUser.ImageList = Me.imgList30
        Me.cmdAddUser.Location = New System.Drawing.Point(457, 171)
        Me.cmdAddUser.Name = "cmdAddUser"
        Me.cmdAddUser.Size = New System.Drawing.Size(170, 38)
        Me.cmdAddUser.TabIndex = 86
        Me.cmdAddUser.Text = "  ADD USER   "
        Me.cmdAddUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddUser.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdAddUser.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Image = My.Resources.Resources.CylaZaShadow
        Me.picLogo.Location = New System.Drawing.Point(31, 3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(63, 28)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 87
        Me.picLogo.TabStop = False
        '
        'lbDragBar
        '
        Me.lbDragBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDragBar.AutoEllipsis = True
        Me.lbDragBar.BackColor = System.Drawing.Color.Transparent
        Me.lbDragBar.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDragBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lbDragBar.Location = New System.Drawing.Point(0, 0)
        Me.lbDragBar.Name = "lbDragBar"
        Me.lbDragBar.Padding = New System.Windows.Forms.Padding(100, 0, 0, 0)
        Me.lbDragBar.Size = New System.Drawing.Size(790, 30)
        Me.lbDragBar.TabIndex = 88
        Me.lbDragBar.Text = "Tweet Author Filter Wizard"
        Me.lbDragBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'addUserWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(790, 500)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.cmdAddUser)
        Me.Controls.Add(Me.cmdRemUser)
        Me.Controls.Add(Me.txNewUser)
        Me.Controls.Add(Me.picValidateUser)
        Me.Controls.Add(Me.grUserInfo)
        Me.Controls.Add(Me.sbarStripTAFW)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.cmdSaveAndExit)
        Me.Controls.Add(Me.grUserLists)
        Me.Controls.Add(Me.lstUsers)
        Me.Controls.Add(Me.lbDragBar)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "addUserWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "addUserWizard"
        Me.ctmnuUserList.ResumeLayout(False)
        Me.grUserLists.ResumeLayout(False)
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sbarStripTAFW.ResumeLayout(False)
        Me.sbarStripTAFW.PerformLayout()
        Me.panTwtUser.ResumeLayout(False)
        CType(Me.picTwtUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picValidateUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grUserInfo.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstUsers As System.Windows.Forms.ListView
    Friend WithEvents hdrShow As System.Windows.Forms.ColumnHeader
    Friend WithEvents hdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents grUserLists As System.Windows.Forms.GroupBox
    Friend WithEvents cmdImportList As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdSaveAndExit As System.Windows.Forms.Button
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents sbarStripTAFW As System.Windows.Forms.StatusStrip
    Friend WithEvents sbarWait As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents sbarStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbarExMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents panTwtUser As System.Windows.Forms.Panel
    Friend WithEvents picTwtUser As System.Windows.Forms.PictureBox
    Friend WithEvents txNewUser As System.Windows.Forms.TextBox
    Friend WithEvents picValidateUser As System.Windows.Forms.PictureBox
    Friend WithEvents grUserInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbUserInfo As System.Windows.Forms.Label
    Friend WithEvents imgList30 As System.Windows.Forms.ImageList
    Friend WithEvents cmdRemUser As System.Windows.Forms.Button
    Friend WithEvents cmdAddUser As System.Windows.Forms.Button
    Friend WithEvents lstTUserLists As System.Windows.Forms.ListView
    Friend WithEvents hdrLName As System.Windows.Forms.ColumnHeader
    Friend WithEvents hdrMCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbListInfo As System.Windows.Forms.Label
    Friend WithEvents imgList60 As System.Windows.Forms.ImageList
    Friend WithEvents ctmnuUserList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctmnuULCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmnuULUnCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctmnuULRemoveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lbDragBar As System.Windows.Forms.Label
    Friend WithEvents sbarSpring As System.Windows.Forms.ToolStripStatusLabel
End Class
