''' <summary>
''' Shows Twitter's authorization page and takes the PIN it gives; OK hands the PIN to
''' hTagMonitor.WebAuthResponse.
''' </summary>
Public Class TwitAuthorize

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        hTagMonitor.WebAuthResponse.AccessPIN = txPIN.Text.Trim
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
