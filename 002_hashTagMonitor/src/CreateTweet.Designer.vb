<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateTweet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateTweet))
        Me.txTwtText = New System.Windows.Forms.RichTextBox()
        Me.mnuCtTwtText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCtTwtTextCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCtTwtTextPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCtTwtTextCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCtTwtTextDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCtTwtTextCopyAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCtTwtTextCopyWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCtTwtTextPasteShortLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCtTwtTextShortenLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCtTwtTextSelectWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCtTwtTextSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbCharsLeft = New System.Windows.Forms.Label()
        Me.chkTShortenLinks = New System.Windows.Forms.CheckBox()
        Me.chkTIncludeHashTags = New System.Windows.Forms.CheckBox()
        Me.cmdTweet = New System.Windows.Forms.Button()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.sbarStripSNT = New System.Windows.Forms.StatusStrip()
        Me.sbarWait = New System.Windows.Forms.ToolStripProgressBar()
        Me.sbarStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarExMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lbDragBar = New System.Windows.Forms.Label()
        Me.mnuCtTwtText.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sbarStripSNT.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txTwtText
        '
        Me.txTwtText.AutoWordSelection = True
        Me.txTwtText.BackColor = System.Drawing.Color.White
        Me.txTwtText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txTwtText.ContextMenuStrip = Me.mnuCtTwtText
        Me.txTwtText.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTwtText.Location = New System.Drawing.Point(12, 64)
        Me.txTwtText.Name = "txTwtText"
        Me.txTwtText.Size = New System.Drawing.Size(512, 114)
        Me.txTwtText.TabIndex = 75
        Me.txTwtText.Text = ""
        '
        'mnuCtTwtText
        '
        Me.mnuCtTwtText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCtTwtTextCopy, Me.mnuCtTwtTextPaste, Me.mnuCtTwtTextCut, Me.mnuCtTwtTextDelete, Me.ToolStripSeparator1, Me.mnuCtTwtTextCopyAll, Me.mnuCtTwtTextCopyWord, Me.ToolStripSeparator2, Me.mnuCtTwtTextPasteShortLink, Me.mnuCtTwtTextShortenLink, Me.ToolStripSeparator3, Me.mnuCtTwtTextSelectWord, Me.mnuCtTwtTextSelectAll})
        Me.mnuCtTwtText.Name = "mnuCtTwtText"
        Me.mnuCtTwtText.Size = New System.Drawing.Size(159, 242)
        '
        'mnuCtTwtTextCopy
        '
        Me.mnuCtTwtTextCopy.Name = "mnuCtTwtTextCopy"
        Me.mnuCtTwtTextCopy.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextCopy.Text = "Copy"
        '
        'mnuCtTwtTextPaste
        '
        Me.mnuCtTwtTextPaste.Name = "mnuCtTwtTextPaste"
        Me.mnuCtTwtTextPaste.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextPaste.Text = "Paste"
        '
        'mnuCtTwtTextCut
        '
        Me.mnuCtTwtTextCut.Name = "mnuCtTwtTextCut"
        Me.mnuCtTwtTextCut.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextCut.Text = "Cut"
        '
        'mnuCtTwtTextDelete
        '
        Me.mnuCtTwtTextDelete.Name = "mnuCtTwtTextDelete"
        Me.mnuCtTwtTextDelete.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextDelete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(155, 6)
        '
        'mnuCtTwtTextCopyAll
        '
        Me.mnuCtTwtTextCopyAll.Name = "mnuCtTwtTextCopyAll"
        Me.mnuCtTwtTextCopyAll.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextCopyAll.Text = "Copy All"
        '
        'mnuCtTwtTextCopyWord
        '
        Me.mnuCtTwtTextCopyWord.Name = "mnuCtTwtTextCopyWord"
        Me.mnuCtTwtTextCopyWord.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextCopyWord.Text = "Copy Word"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(155, 6)
        '
        'mnuCtTwtTextPasteShortLink
        '
        Me.mnuCtTwtTextPasteShortLink.Name = "mnuCtTwtTextPasteShortLink"
        Me.mnuCtTwtTextPasteShortLink.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextPasteShortLink.Text = "Paste Short Link"
        '
        'mnuCtTwtTextShortenLink
        '
        Me.mnuCtTwtTextShortenLink.Name = "mnuCtTwtTextShortenLink"
        Me.mnuCtTwtTextShortenLink.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextShortenLink.Text = "Shorten Link"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(155, 6)
        '
        'mnuCtTwtTextSelectWord
        '
        Me.mnuCtTwtTextSelectWord.Name = "mnuCtTwtTextSelectWord"
        Me.mnuCtTwtTextSelectWord.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextSelectWord.Text = "Select Word"
        '
        'mnuCtTwtTextSelectAll
        '
        Me.mnuCtTwtTextSelectAll.Name = "mnuCtTwtTextSelectAll"
        Me.mnuCtTwtTextSelectAll.Size = New System.Drawing.Size(158, 22)
        Me.mnuCtTwtTextSelectAll.Text = "Select All"
        '
        'lbCharsLeft
        '
        Me.lbCharsLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCharsLeft.AutoSize = True
        Me.lbCharsLeft.BackColor = System.Drawing.Color.Transparent
        Me.lbCharsLeft.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCharsLeft.ForeColor = System.Drawing.Color.DarkGray
        Me.lbCharsLeft.Location = New System.Drawing.Point(8, 42)
        Me.lbCharsLeft.Name = "lbCharsLeft"
        Me.lbCharsLeft.Size = New System.Drawing.Size(142, 20)
        Me.lbCharsLeft.TabIndex = 78
        Me.lbCharsLeft.Text = "Characters Left: 140"
        '
        'chkTShortenLinks
        '
        Me.chkTShortenLinks.AutoSize = True
        Me.chkTShortenLinks.BackColor = System.Drawing.Color.Transparent
        Me.chkTShortenLinks.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTShortenLinks.ForeColor = System.Drawing.Color.Black
        Me.chkTShortenLinks.Location = New System.Drawing.Point(131, 195)
        Me.chkTShortenLinks.Name = "chkTShortenLinks"
        Me.chkTShortenLinks.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.chkTShortenLinks.Size = New System.Drawing.Size(108, 21)
        Me.chkTShortenLinks.TabIndex = 77
        Me.chkTShortenLinks.Text = "Shorten Links"
        Me.chkTShortenLinks.UseVisualStyleBackColor = False
        '
        'chkTIncludeHashTags
        '
        Me.chkTIncludeHashTags.AutoSize = True
        Me.chkTIncludeHashTags.BackColor = System.Drawing.Color.Transparent
        Me.chkTIncludeHashTags.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTIncludeHashTags.ForeColor = System.Drawing.Color.Black
        Me.chkTIncludeHashTags.Location = New System.Drawing.Point(12, 195)
        Me.chkTIncludeHashTags.Name = "chkTIncludeHashTags"
        Me.chkTIncludeHashTags.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.chkTIncludeHashTags.Size = New System.Drawing.Size(112, 21)
        Me.chkTIncludeHashTags.TabIndex = 76
        Me.chkTIncludeHashTags.Text = "Include #Tags"
        Me.chkTIncludeHashTags.UseVisualStyleBackColor = False
        '
        'cmdTweet
        '
        Me.cmdTweet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTweet.BackgroundImage = My.Resources.Resources.Tweet225x44
        Me.cmdTweet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdTweet.Font = New System.Drawing.Font("PicoBlackAl", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTweet.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cmdTweet.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdTweet.ImageIndex = 0
        Me.cmdTweet.Location = New System.Drawing.Point(332, 184)
        Me.cmdTweet.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.cmdTweet.Name = "cmdTweet"
        Me.cmdTweet.Size = New System.Drawing.Size(192, 41)
        Me.cmdTweet.TabIndex = 79
        Me.cmdTweet.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdTweet.UseVisualStyleBackColor = True
        '
        'picClose
        '
        Me.picClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.Image = My.Resources.Resources.ExitSquare50
        Me.picClose.Location = New System.Drawing.Point(506, 7)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(23, 23)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picClose.TabIndex = 80
        Me.picClose.TabStop = False
        '
        'sbarStripSNT
        '
        Me.sbarStripSNT.BackgroundImage = My.Resources.Resources.BlackGlossy40
        Me.sbarStripSNT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.sbarStripSNT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbarWait, Me.sbarStatus, Me.sbarExMsg})
        Me.sbarStripSNT.Location = New System.Drawing.Point(0, 230)
        Me.sbarStripSNT.Name = "sbarStripSNT"
        Me.sbarStripSNT.Size = New System.Drawing.Size(536, 22)
        Me.sbarStripSNT.SizingGrip = False
        Me.sbarStripSNT.TabIndex = 81
        Me.sbarStripSNT.Text = "StatusStripSTM"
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
        Me.sbarStatus.Size = New System.Drawing.Size(39, 17)
        Me.sbarStatus.Text = "Ready"
        '
        'sbarExMsg
        '
        Me.sbarExMsg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sbarExMsg.ForeColor = System.Drawing.Color.Tomato
        Me.sbarExMsg.Name = "sbarExMsg"
        Me.sbarExMsg.Size = New System.Drawing.Size(4, 17)
        Me.sbarExMsg.Visible = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Image = My.Resources.Resources.CylaZaShadow
        Me.picLogo.Location = New System.Drawing.Point(34, 2)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(65, 31)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 89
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
        Me.lbDragBar.Size = New System.Drawing.Size(534, 30)
        Me.lbDragBar.TabIndex = 90
        Me.lbDragBar.Text = "Send New Tweet"
        Me.lbDragBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CreateTweet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(536, 252)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.sbarStripSNT)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.cmdTweet)
        Me.Controls.Add(Me.chkTShortenLinks)
        Me.Controls.Add(Me.chkTIncludeHashTags)
        Me.Controls.Add(Me.txTwtText)
        Me.Controls.Add(Me.lbCharsLeft)
        Me.Controls.Add(Me.lbDragBar)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CreateTweet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CreatTweet"
        Me.mnuCtTwtText.ResumeLayout(False)
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sbarStripSNT.ResumeLayout(False)
        Me.sbarStripSNT.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txTwtText As System.Windows.Forms.RichTextBox
    Friend WithEvents lbCharsLeft As System.Windows.Forms.Label
    Friend WithEvents chkTShortenLinks As System.Windows.Forms.CheckBox
    Friend WithEvents chkTIncludeHashTags As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTweet As System.Windows.Forms.Button
    Friend WithEvents mnuCtTwtText As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCtTwtTextCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCtTwtTextPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCtTwtTextCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCtTwtTextDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCtTwtTextCopyAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCtTwtTextCopyWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCtTwtTextPasteShortLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCtTwtTextShortenLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCtTwtTextSelectWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCtTwtTextSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents sbarStripSNT As System.Windows.Forms.StatusStrip
    Friend WithEvents sbarWait As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents sbarStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbarExMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lbDragBar As System.Windows.Forms.Label
End Class
