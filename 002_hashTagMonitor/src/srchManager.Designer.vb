<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class srchManager
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstPresets = New System.Windows.Forms.ListBox()
        Me.lbName = New System.Windows.Forms.Label()
        Me.txPresetName = New System.Windows.Forms.TextBox()
        Me.chkPlaySounds = New System.Windows.Forms.CheckBox()
        Me.chkShowTTips = New System.Windows.Forms.CheckBox()
        Me.chkIncludeHashTags = New System.Windows.Forms.CheckBox()
        Me.chkShortenLinks = New System.Windows.Forms.CheckBox()
        Me.chkAutoLoad = New System.Windows.Forms.CheckBox()
        Me.lbPresetInfo = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.sbarStrip = New System.Windows.Forms.StatusStrip()
        Me.sbarStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SuspendLayout()
        '
        'lstPresets
        '
        Me.lstPresets.Location = New System.Drawing.Point(12, 12)
        Me.lstPresets.Name = "lstPresets"
        Me.lstPresets.Size = New System.Drawing.Size(180, 238)
        '
        'lbName
        '
        Me.lbName.AutoSize = True
        Me.lbName.Location = New System.Drawing.Point(204, 15)
        Me.lbName.Name = "lbName"
        Me.lbName.Text = "Preset Name:"
        '
        'txPresetName
        '
        Me.txPresetName.Location = New System.Drawing.Point(290, 12)
        Me.txPresetName.Name = "txPresetName"
        Me.txPresetName.Size = New System.Drawing.Size(220, 20)
        '
        'chkPlaySounds
        '
        Me.chkPlaySounds.Location = New System.Drawing.Point(204, 42)
        Me.chkPlaySounds.Name = "chkPlaySounds"
        Me.chkPlaySounds.Size = New System.Drawing.Size(150, 20)
        Me.chkPlaySounds.Text = "Play Sounds"
        '
        'chkShowTTips
        '
        Me.chkShowTTips.Location = New System.Drawing.Point(360, 42)
        Me.chkShowTTips.Name = "chkShowTTips"
        Me.chkShowTTips.Size = New System.Drawing.Size(150, 20)
        Me.chkShowTTips.Text = "Show ToolTips"
        '
        'chkIncludeHashTags
        '
        Me.chkIncludeHashTags.Location = New System.Drawing.Point(204, 66)
        Me.chkIncludeHashTags.Name = "chkIncludeHashTags"
        Me.chkIncludeHashTags.Size = New System.Drawing.Size(150, 20)
        Me.chkIncludeHashTags.Text = "Include Hashtags"
        '
        'chkShortenLinks
        '
        Me.chkShortenLinks.Location = New System.Drawing.Point(360, 66)
        Me.chkShortenLinks.Name = "chkShortenLinks"
        Me.chkShortenLinks.Size = New System.Drawing.Size(150, 20)
        Me.chkShortenLinks.Text = "Shorten Links"
        '
        'chkAutoLoad
        '
        Me.chkAutoLoad.Location = New System.Drawing.Point(204, 90)
        Me.chkAutoLoad.Name = "chkAutoLoad"
        Me.chkAutoLoad.Size = New System.Drawing.Size(150, 20)
        Me.chkAutoLoad.Text = "Auto-Load Tweets"
        '
        'lbPresetInfo
        '
        Me.lbPresetInfo.Location = New System.Drawing.Point(204, 118)
        Me.lbPresetInfo.Name = "lbPresetInfo"
        Me.lbPresetInfo.Size = New System.Drawing.Size(306, 100)
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(204, 225)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(96, 25)
        Me.cmdSave.Text = "Save Preset"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(306, 225)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(96, 25)
        Me.cmdDelete.Text = "Delete Preset"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(435, 225)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 25)
        Me.cmdClose.Text = "Close"
        '
        'sbarStrip
        '
        Me.sbarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbarStatus})
        Me.sbarStrip.Name = "sbarStrip"
        '
        'sbarStatus
        '
        Me.sbarStatus.Name = "sbarStatus"
        Me.sbarStatus.Text = "Ready"
        '
        'srchManager
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(522, 286)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstPresets, Me.lbName, Me.txPresetName, Me.chkPlaySounds, Me.chkShowTTips, Me.chkIncludeHashTags, Me.chkShortenLinks, Me.chkAutoLoad, Me.lbPresetInfo, Me.cmdSave, Me.cmdDelete, Me.cmdClose, Me.sbarStrip})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "srchManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Presets/Application Options Manager"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lstPresets As System.Windows.Forms.ListBox
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents txPresetName As System.Windows.Forms.TextBox
    Friend WithEvents chkPlaySounds As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTTips As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeHashTags As System.Windows.Forms.CheckBox
    Friend WithEvents chkShortenLinks As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents lbPresetInfo As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents sbarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents sbarStatus As System.Windows.Forms.ToolStripStatusLabel
End Class
