' Shows one Twitter user's profile in a popup form. The caller sets tUser and then calls LoadUser
' to fill the labels, counts and picture, while Load clips the window to rounded corners and
' applies fonts from hTagMonitor. From here the user can tweet to the shown account through a
' CreateTweet dialog built from hTagMonitor's stored credentials, open the account's page in a
' browser, or open the user's listed website. Nearly every handler swallows its exceptions; only
' the tweet path reports them, in the main status bar.
Imports Twitterizer
Public Class userDetail
	''' <summary>
	''' Must be assigned before LoadUser runs, since LoadUser does nothing when this is Nothing or
	''' its Id is zero or less.
	''' </summary>
	Friend tUser As TwitterUser

    Private Sub userDetail_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            '  Form Region
            Dim Radius As Integer = 40
            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
            path.StartFigure()
            path.AddArc(New Rectangle(0, 0, Radius, Radius), 180, 90)
            path.AddLine(Radius \ 2, 0, Me.Width - Radius, 0)
            path.AddArc(New Rectangle(Me.Width - Radius, 0, Radius, Radius), -90, 90)
            path.AddLine(Me.Width, Radius \ 2, Me.Width, Me.Height - Radius)
            path.AddArc(New Rectangle(Me.Width - Radius, Me.Height - Radius, Radius, Radius), 0, 90)
            path.AddLine(Me.Width - Radius \ 2, Me.Height, Radius \ 2, Me.Height)
            path.AddArc(New Rectangle(0, Me.Height - Radius, Radius, Radius), 90, 90)
            path.CloseFigure()
            Me.Region = New Region(path)

            hTagMonitor.AdjustFonts(Me)

        Catch ex As Exception

        End Try
    End Sub

    Friend Sub LoadUser()
        Try
            If IsNothing(Me.tUser) = True OrElse Me.tUser.Id <= 0 Then Exit Sub

            Me.lbFullName.Text = Me.tUser.Name
            Me.lbTwtHandle.Text = "@" & Me.tUser.ScreenName
            Me.lbLocation.Text = Me.tUser.Location
            Me.lbProfile.Text = Me.tUser.Description
            Me.lbWebPage.Text = Me.tUser.Website
            ' The "#,###" format prints 1234567 as "1,234,567", but a count of zero gives an empty
            ' label.
            Me.lbTweets.Text = tUser.NumberOfStatuses.ToString("#,###")
            Me.lbFollowing.Text = tUser.NumberOfFriends.ToString("#,###")
            Me.lbFollowers.Text = CLng(tUser.NumberOfFollowers).ToString("#,###")
            Me.lbListed.Text = tUser.ListedCount.ToString("#,###")

            ' A failed image load skips only the tooltips; the labels above are already filled.
            Try
                Me.picTwtUser.Load(Me.tUser.ProfileImageLocation)
                Me.ToolTip1.SetToolTip(Me.cmdTweet, "Tweet to @" & tUser.ScreenName)
                Me.ToolTip1.SetToolTip(Me.cmdFullProfile, "Open @" & tUser.ScreenName & "'s Profile in Browser")

            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try

    End Sub

	Private Sub picClose_Click(sender As Object, e As System.EventArgs) Handles picClose.Click
		Me.Close()
	End Sub

	''' <summary>
	''' With MouseEnter and MouseLeave below, this swaps the close picture between normal, hover and
	''' pressed images; only a left-button press shows the pressed one.
	''' </summary>
	Private Sub picClose_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
		Try
			If e.Button = Windows.Forms.MouseButtons.Left Then
				Me.picClose.Image = My.Resources.ExitSquare50_MClick
			End If

		Catch ex As Exception
		End Try
	End Sub

	Private Sub picClose_MouseEnter(sender As Object, e As System.EventArgs) Handles picClose.MouseEnter

		Try
			Me.picClose.Image = My.Resources.ExitSquare50_MOver
		Catch ex As Exception
		End Try
	End Sub

	Private Sub picClose_MouseLeave(sender As Object, e As System.EventArgs) Handles picClose.MouseLeave

		Try
			Me.picClose.Image = My.Resources.ExitSquare50
		Catch ex As Exception
		End Try
	End Sub

	Private Sub cmdTweet_Click(sender As System.Object, e As System.EventArgs) Handles cmdTweet.Click
		' Set form Twitter Auth Tokens....
		Dim frmTweet As CreateTweet
		Dim oTokens As OAuthTokens
		Try
			oTokens = New OAuthTokens

			With hTagMonitor.UserAuthInfo
				' An empty token secret aborts before any dialog opens, and the catch at the end
				' puts this message in the status bar.
				If .UserAccessToken.TokenSecret.Trim.Length = 0 Then Throw New ApplicationException("Invalid User Credentials (89)")
				oTokens.AccessToken = .UserAccessToken.Token
				oTokens.AccessTokenSecret = .UserAccessToken.TokenSecret
				oTokens.ConsumerKey = .AppAccessKey
				oTokens.ConsumerSecret = .AppAccessSecret
            End With

            frmTweet = New CreateTweet
			With frmTweet
                .oTokens = oTokens

                .sIncludeHTags = hTagMonitor.CurrentSrchOptions.IncludeHashTags
                ' Zero here with a screen name set addresses the new tweet to this user rather
                ' than replying to a particular tweet.
                .lngInReplyTo = 0
                .sReplyToSName = Me.tUser.ScreenName
                .bIgnoreHTFlag = True
                .chkTIncludeHashTags.Enabled = False

				' OK closes both the dialog and this popup; cancelling closes only the dialog.
				If .ShowDialog = Windows.Forms.DialogResult.OK Then
					hTagMonitor.sbarExMsg.Text = "Tweet Posted to Twitter"
					frmTweet.Dispose()
					Me.Close()
				Else
					frmTweet.Dispose()
					hTagMonitor.sbarExMsg.Text = "Tweet Canceled by User"
				End If
			End With

		Catch ex As Exception
			hTagMonitor.sbarExMsg.Text = ex.Message
		End Try
	End Sub

	Private Sub cmdFullProfile_Click(sender As System.Object, e As System.EventArgs) Handles cmdFullProfile.Click
		Try
			' The page URL is built from the screen name alone, and the popup closes once the
			' browser launch is started.
			Dim sPage = "http://twitter.com/" & Me.tUser.ScreenName
			System.Diagnostics.Process.Start(sPage)
			Me.Close()
		Catch ex As Exception
		End Try
	End Sub

	Private Sub lbWebPage_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbWebPage.LinkClicked
		Try
			Dim webUri As Uri = Nothing
			' Only absolute http or https addresses are launched; text without a scheme fails
			' TryCreate and the click does nothing.
			If lbWebPage.Text.Length > 0 AndAlso Uri.TryCreate(lbWebPage.Text, UriKind.Absolute, webUri) AndAlso _
				(webUri.Scheme = Uri.UriSchemeHttp OrElse webUri.Scheme = Uri.UriSchemeHttps) Then
				System.Diagnostics.Process.Start(lbWebPage.Text)
			End If

		Catch ex As Exception
		End Try
	End Sub
End Class
