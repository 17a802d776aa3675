<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userDetail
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
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(userDetail))
		Me.lbFullName = New System.Windows.Forms.Label
		Me.lbTwtHandle = New System.Windows.Forms.Label
		Me.lbProfile = New System.Windows.Forms.Label
		Me.lbLocation = New System.Windows.Forms.Label
		Me.lbTweets = New System.Windows.Forms.Label
		Me.lbFollowing = New System.Windows.Forms.Label
		Me.lbFollowers = New System.Windows.Forms.Label
		Me.lbListed = New System.Windows.Forms.Label
		Me.picClose = New System.Windows.Forms.PictureBox
		Me.panTwtUser = New System.Windows.Forms.Panel
		Me.picTwtUser = New System.Windows.Forms.PictureBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.cmdTweet = New System.Windows.Forms.Button
		Me.cmdFullProfile = New System.Windows.Forms.Button
		Me.imgButtons = New System.Windows.Forms.ImageList(Me.components)
		Me.panProfile = New System.Windows.Forms.Panel
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lbWebPage = New System.Windows.Forms.LinkLabel
		CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panTwtUser.SuspendLayout()
		CType(Me.picTwtUser, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panProfile.SuspendLayout()
		Me.SuspendLayout()
		'
		'lbFullName
		'
		Me.lbFullName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbFullName.AutoSize = True
		Me.lbFullName.BackColor = System.Drawing.Color.Transparent
		Me.lbFullName.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold)
		Me.lbFullName.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbFullName.Location = New System.Drawing.Point(126, 20)
		Me.lbFullName.Name = "lbFullName"
		Me.lbFullName.Size = New System.Drawing.Size(58, 13)
		Me.lbFullName.TabIndex = 79
		Me.lbFullName.Text = "Full Name"
		'
		'lbTwtHandle
		'
		Me.lbTwtHandle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbTwtHandle.AutoSize = True
		Me.lbTwtHandle.BackColor = System.Drawing.Color.Transparent
		Me.lbTwtHandle.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold)
		Me.lbTwtHandle.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbTwtHandle.Location = New System.Drawing.Point(18, 5)
		Me.lbTwtHandle.Name = "lbTwtHandle"
		Me.lbTwtHandle.Size = New System.Drawing.Size(18, 13)
		Me.lbTwtHandle.TabIndex = 80
		Me.lbTwtHandle.Text = "@"
		'
		'lbProfile
		'
		Me.lbProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbProfile.BackColor = System.Drawing.Color.Transparent
		Me.lbProfile.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbProfile.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbProfile.Location = New System.Drawing.Point(5, 5)
		Me.lbProfile.Name = "lbProfile"
		Me.lbProfile.Size = New System.Drawing.Size(342, 62)
		Me.lbProfile.TabIndex = 81
		Me.lbProfile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbLocation
		'
		Me.lbLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbLocation.AutoSize = True
		Me.lbLocation.BackColor = System.Drawing.Color.Transparent
		Me.lbLocation.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold)
		Me.lbLocation.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbLocation.Location = New System.Drawing.Point(126, 36)
		Me.lbLocation.Name = "lbLocation"
		Me.lbLocation.Size = New System.Drawing.Size(50, 13)
		Me.lbLocation.TabIndex = 83
		Me.lbLocation.Text = "Location"
		'
		'lbTweets
		'
		Me.lbTweets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbTweets.AutoSize = True
		Me.lbTweets.BackColor = System.Drawing.Color.Transparent
		Me.lbTweets.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbTweets.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbTweets.Location = New System.Drawing.Point(17, 173)
		Me.lbTweets.Name = "lbTweets"
		Me.lbTweets.Size = New System.Drawing.Size(0, 15)
		Me.lbTweets.TabIndex = 84
		'
		'lbFollowing
		'
		Me.lbFollowing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbFollowing.AutoSize = True
		Me.lbFollowing.BackColor = System.Drawing.Color.Transparent
		Me.lbFollowing.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbFollowing.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbFollowing.Location = New System.Drawing.Point(107, 173)
		Me.lbFollowing.Name = "lbFollowing"
		Me.lbFollowing.Size = New System.Drawing.Size(0, 15)
		Me.lbFollowing.TabIndex = 85
		'
		'lbFollowers
		'
		Me.lbFollowers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbFollowers.AutoSize = True
		Me.lbFollowers.BackColor = System.Drawing.Color.Transparent
		Me.lbFollowers.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbFollowers.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbFollowers.Location = New System.Drawing.Point(197, 173)
		Me.lbFollowers.Name = "lbFollowers"
		Me.lbFollowers.Size = New System.Drawing.Size(0, 15)
		Me.lbFollowers.TabIndex = 86
		'
		'lbListed
		'
		Me.lbListed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbListed.AutoSize = True
		Me.lbListed.BackColor = System.Drawing.Color.Transparent
		Me.lbListed.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbListed.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lbListed.Location = New System.Drawing.Point(287, 173)
		Me.lbListed.Name = "lbListed"
		Me.lbListed.Size = New System.Drawing.Size(0, 15)
		Me.lbListed.TabIndex = 87
		'
		'picClose
		'
		Me.picClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.picClose.BackColor = System.Drawing.Color.Transparent
		Me.picClose.Image = My.Resources.ExitSquare50
		Me.picClose.Location = New System.Drawing.Point(445, 9)
		Me.picClose.Name = "picClose"
		Me.picClose.Size = New System.Drawing.Size(36, 36)
		Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.picClose.TabIndex = 88
		Me.picClose.TabStop = False
		Me.ToolTip1.SetToolTip(Me.picClose, "Close.")
		'
		'panTwtUser
		'
		Me.panTwtUser.BackColor = System.Drawing.Color.Transparent
		Me.panTwtUser.BackgroundImage = My.Resources.detailPicBack
		Me.panTwtUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.panTwtUser.Controls.Add(Me.picTwtUser)
		Me.panTwtUser.Location = New System.Drawing.Point(21, 31)
		Me.panTwtUser.Name = "panTwtUser"
		Me.panTwtUser.Size = New System.Drawing.Size(100, 100)
		Me.panTwtUser.TabIndex = 31
		'
		'picTwtUser
		'
		Me.picTwtUser.Image = My.Resources.TUserAvatar01
		Me.picTwtUser.Location = New System.Drawing.Point(11, 11)
		Me.picTwtUser.Name = "picTwtUser"
		Me.picTwtUser.Size = New System.Drawing.Size(75, 75)
		Me.picTwtUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.picTwtUser.TabIndex = 72
		Me.picTwtUser.TabStop = False
		'
		'Label9
		'
		Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label9.Location = New System.Drawing.Point(17, 158)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(47, 15)
		Me.Label9.TabIndex = 89
		Me.Label9.Text = "Tweets:"
		'
		'Label10
		'
		Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label10.Location = New System.Drawing.Point(107, 158)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(62, 15)
		Me.Label10.TabIndex = 90
		Me.Label10.Text = "Following:"
		'
		'Label11
		'
		Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label11.Location = New System.Drawing.Point(197, 158)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(60, 15)
		Me.Label11.TabIndex = 91
		Me.Label11.Text = "Followers:"
		'
		'Label12
		'
		Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label12.Location = New System.Drawing.Point(287, 158)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(41, 15)
		Me.Label12.TabIndex = 92
		Me.Label12.Text = "Listed:"
		'
		'cmdTweet
		'
		Me.cmdTweet.BackgroundImage = CType(resources.GetObject("cmdTweet.BackgroundImage"), System.Drawing.Image)
		Me.cmdTweet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.cmdTweet.Location = New System.Drawing.Point(375, 156)
		Me.cmdTweet.Name = "cmdTweet"
		Me.cmdTweet.Size = New System.Drawing.Size(110, 30)
		Me.cmdTweet.TabIndex = 93
		Me.ToolTip1.SetToolTip(Me.cmdTweet, "Tweet to User")
		Me.cmdTweet.UseVisualStyleBackColor = True
		'
		'cmdFullProfile
		'
		Me.cmdFullProfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.cmdFullProfile.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFullProfile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(237, Byte), Integer))
		Me.cmdFullProfile.ImageIndex = 0
		Me.cmdFullProfile.ImageList = Me.imgButtons
		Me.cmdFullProfile.Location = New System.Drawing.Point(311, 8)
		Me.cmdFullProfile.Name = "cmdFullProfile"
		Me.cmdFullProfile.Size = New System.Drawing.Size(136, 37)
		Me.cmdFullProfile.TabIndex = 94
		Me.cmdFullProfile.Text = "USER'S FULL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PROFILE"
		Me.cmdFullProfile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.ToolTip1.SetToolTip(Me.cmdFullProfile, "Open User's Profile in Browser.")
		Me.cmdFullProfile.UseVisualStyleBackColor = True
		'
		'imgButtons
		'
		Me.imgButtons.ImageStream = CType(resources.GetObject("imgButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgButtons.TransparentColor = System.Drawing.Color.Transparent
		Me.imgButtons.Images.SetKeyName(0, "userProfile.png")
		'
		'panProfile
		'
		Me.panProfile.BackColor = System.Drawing.Color.Transparent
		Me.panProfile.BackgroundImage = My.Resources.panel356x76
		Me.panProfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.panProfile.Controls.Add(Me.lbProfile)
		Me.panProfile.Location = New System.Drawing.Point(129, 55)
		Me.panProfile.Name = "panProfile"
		Me.panProfile.Size = New System.Drawing.Size(356, 76)
		Me.panProfile.TabIndex = 95
		'
		'lbWebPage
		'
		Me.lbWebPage.AutoSize = True
		Me.lbWebPage.BackColor = System.Drawing.Color.Transparent
		Me.lbWebPage.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
		Me.lbWebPage.LinkColor = System.Drawing.Color.DodgerBlue
		Me.lbWebPage.Location = New System.Drawing.Point(18, 133)
		Me.lbWebPage.Name = "lbWebPage"
		Me.lbWebPage.Size = New System.Drawing.Size(64, 15)
		Me.lbWebPage.TabIndex = 96
		Me.lbWebPage.TabStop = True
		Me.lbWebPage.Text = "LinkLabel1"
		Me.lbWebPage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'userDetail
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.DarkGray
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(500, 200)
		Me.Controls.Add(Me.panProfile)
		Me.Controls.Add(Me.cmdFullProfile)
		Me.Controls.Add(Me.cmdTweet)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.picClose)
		Me.Controls.Add(Me.lbListed)
		Me.Controls.Add(Me.lbFollowers)
		Me.Controls.Add(Me.lbFollowing)
		Me.Controls.Add(Me.lbTweets)
		Me.Controls.Add(Me.lbLocation)
		Me.Controls.Add(Me.lbTwtHandle)
		Me.Controls.Add(Me.lbFullName)
		Me.Controls.Add(Me.panTwtUser)
		Me.Controls.Add(Me.lbWebPage)
		Me.DoubleBuffered = True
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "userDetail"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "userDetail"
		CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panTwtUser.ResumeLayout(False)
		CType(Me.picTwtUser, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panProfile.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents panTwtUser As System.Windows.Forms.Panel
	Friend WithEvents picTwtUser As System.Windows.Forms.PictureBox
	Friend WithEvents lbFullName As System.Windows.Forms.Label
	Friend WithEvents lbTwtHandle As System.Windows.Forms.Label
	Friend WithEvents lbProfile As System.Windows.Forms.Label
	Friend WithEvents lbLocation As System.Windows.Forms.Label
	Friend WithEvents lbTweets As System.Windows.Forms.Label
	Friend WithEvents lbFollowing As System.Windows.Forms.Label
	Friend WithEvents lbFollowers As System.Windows.Forms.Label
	Friend WithEvents lbListed As System.Windows.Forms.Label
	Friend WithEvents picClose As System.Windows.Forms.PictureBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents cmdTweet As System.Windows.Forms.Button
	Friend WithEvents cmdFullProfile As System.Windows.Forms.Button
	Friend WithEvents imgButtons As System.Windows.Forms.ImageList
	Friend WithEvents panProfile As System.Windows.Forms.Panel
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents lbWebPage As System.Windows.Forms.LinkLabel
End Class
