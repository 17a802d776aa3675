<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TwitAuthorize
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.webBrowse = New System.Windows.Forms.WebBrowser()
        Me.lbPIN = New System.Windows.Forms.Label()
        Me.txPIN = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'webBrowse
        '
        Me.webBrowse.Location = New System.Drawing.Point(0, 0)
        Me.webBrowse.Name = "webBrowse"
        Me.webBrowse.Size = New System.Drawing.Size(640, 400)
        '
        'lbPIN
        '
        Me.lbPIN.AutoSize = True
        Me.lbPIN.Location = New System.Drawing.Point(12, 415)
        Me.lbPIN.Name = "lbPIN"
        Me.lbPIN.Text = "Authorization PIN:"
        '
        'txPIN
        '
        Me.txPIN.Location = New System.Drawing.Point(120, 412)
        Me.txPIN.Name = "txPIN"
        Me.txPIN.Size = New System.Drawing.Size(200, 20)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(472, 410)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(553, 410)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.Text = "Cancel"
        '
        'TwitAuthorize
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(640, 447)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.webBrowse, Me.lbPIN, Me.txPIN, Me.cmdOK, Me.cmdCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TwitAuthorize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Twitter Authorization"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents webBrowse As System.Windows.Forms.WebBrowser
    Friend WithEvents lbPIN As System.Windows.Forms.Label
    Friend WithEvents txPIN As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
