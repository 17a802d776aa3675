' Keeps the form's saved search presets, authorized Twitter accounts and per-tweet display panels
' in step with files under sAppDataStorage and with the on-screen controls. Presets are written to
' SavedPresets.bin without the "  [None]  " placeholder, and InitializePresets puts it back at the
' front when it refills the combo. TwtAuthenticate runs the PIN-based OAuth exchange and then
' calls GetTwtUserDetails, UpdateAuthorizedUser and SaveLastUser in that order, all working on
' UserAuthInfo. CreateTweetPanel builds hidden panels whose child names end in a three-digit
' index, and the click and hover handlers find tweets through those names and through control
' Tags.
Imports Twitterizer

Partial Public Class hTagMonitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects the first combo item whose Name equals sName, or clears the selection (-1) when none
    ''' matches or an item is not a twtSearchOptions.
    ''' </summary>
    Friend Sub SelectPreset(ByVal sName As String)
        Try
            Dim iSelection As Integer = -1
            For i = 0 To cmbSavedDefs.Items.Count - 1 Step 1
                If CType(cmbSavedDefs.Items.Item(i), twtSearchOptions).Name = sName Then
                    iSelection = i
                    ' Setting i to Count ends the loop early: Next raises it past Count - 1, so
                    ' later items are not checked once a match is found.
                    i = cmbSavedDefs.Items.Count
                End If
            Next
            cmbSavedDefs.SelectedIndex = iSelection
        Catch ex As Exception
            cmbSavedDefs.SelectedIndex = -1
        End Try
    End Sub

    ''' <summary>
    ''' Re-keys the presets by Name, ignoring the incoming keys. Two presets with the same Name make
    ''' Add throw, and that, like any write failure, returns False.
    ''' </summary>
    Friend Function SavePresets(cPresets As Dictionary(Of String, twtSearchOptions)) As Boolean

        Try
            ' The Replace merges the doubled separator that appears when sAppDataStorage already
            ' ends in a backslash, e.g. "C:\Data\" gives "C:\Data\\SavedPresets.bin", which
            ' becomes "C:\Data\SavedPresets.bin".
            Dim sFileName As String = (sAppDataStorage & "\SavedPresets.bin").Replace("\\", "\")

            Dim cData As New Dictionary(Of String, twtSearchOptions)

            For Each tSO As twtSearchOptions In cPresets.Values
                ' The placeholder entry is added by InitializePresets on every load, so it is kept
                ' out of the file.
                If tSO.Name <> "  [None]  " Then
                    cData.Add(tSO.Name, tSO)
                End If
            Next

            Return twtSearchOptions.SerializeDictionary(cData, sFileName)

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns an empty dictionary when the file does not exist, and a fresh empty one when reading
    ''' or deserializing throws.
    ''' </summary>
    Friend Function ReadPresets() As Dictionary(Of String, twtSearchOptions)

        Try
            Dim sFileName As String = (sAppDataStorage & "\SavedPresets.bin").Replace("\\", "\")

            Dim cData As New Dictionary(Of String, twtSearchOptions)

            If IO.File.Exists(sFileName) Then
                cData = twtSearchOptions.DeSerializeDictionary(sFileName)
            End If

            Return cData

        Catch ex As Exception
            Return (New Dictionary(Of String, twtSearchOptions))
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds SavedSearchPresets with the placeholder added first. A saved preset that has the
    ''' placeholder's name, or a repeated name, is skipped, so the first entry for each name is
    ''' kept.
    ''' </summary>
    Private Sub InitializePresets()

        Try

            cmbSavedDefs.Items.Clear()

            ' Sorting is switched off while items are added and switched back on afterwards, and
            ' turning it on sorts the items already in the list.
            cmbSavedDefs.Sorted = False

            Dim cD As New Dictionary(Of String, twtSearchOptions)
            cD.Add("  [None]  ", New twtSearchOptions("  [None]  "))
            For Each fSRCH As twtSearchOptions In SavedSearchPresets.Values
                If Not cD.ContainsKey(fSRCH.Name) Then cD.Add(fSRCH.Name, fSRCH)
            Next

            SavedSearchPresets = cD

            For Each fSRCH As twtSearchOptions In SavedSearchPresets.Values
                cmbSavedDefs.Items.Add(fSRCH)
            Next

            cmbSavedDefs.Sorted = True

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Copies CurrentSrchOptions into the search controls and may start a search straight away.
    ''' </summary>
    Private Sub LoadSrchOpt()
        Try

            With CurrentSrchOptions
                chkShowTTips.Checked = .ShowToolTips
                chkAutoUpdate.Checked = .AutoLoadTweets
                txHashTags.Text = .HashTags

                ckExclRTs.Checked = .ExcludeReTweets
                chkFilterUsers.Checked = .FilterByUser
                ' The limit checkbox is ticked only for the time-window and count limits, while
                ' LIMIT_NONE and LIMIT_SINCE leave it unticked.
                chkLimitTo.Checked = (.Limit <> twtSearchOptions.LIMIT_NONE) And (.Limit <> twtSearchOptions.LIMIT_SINCE)

                Select Case .Limit
                    Case twtSearchOptions.LIMIT_12H
                        opt12h.Checked = True
                    Case twtSearchOptions.LIMIT_24H
                        opt24h.Checked = True
                    Case twtSearchOptions.LIMIT_48H
                        opt48h.Checked = True
                    Case twtSearchOptions.LIMIT_COUNT
                        optRecentCount.Checked = True
                        txRecentCount.Text = .RecentLimitCount.ToString
                    ' LIMIT_NONE, LIMIT_SINCE and any unknown value all select the 12-hour option,
                    ' so one radio button is checked even when the limit checkbox is off.
                    Case Else
                        opt12h.Checked = True
                End Select

                ' SynchUserList runs after this assignment so it sees the preset's user list.
                SearchUserList = .UserList

            End With

            SynchUserList()

            ' A search starts only when auto-load is on and the hashtag text is not blank.
            ' DoEvents first lets the control changes above be processed before the search begins.
            If CurrentSrchOptions.AutoLoadTweets And (CurrentSrchOptions.HashTags.Trim.Length > 0) Then
                Application.DoEvents()
                StartNewSearch()
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateUserCombo()

        Try
            ' Clears and refills the account combo from AuthorizedUsers, one item per stored
            ' entry.
            cmbTUsers.Items.Clear()

            For Each UAInfo As twtUserAuthInfo In AuthorizedUsers.Values
                cmbTUsers.Items.Add(UAInfo)
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Performs the PIN (out-of-band) OAuth exchange. On failure or cancel the exception message
    ''' goes to the status bar and the wait indicator is hidden.
    ''' </summary>
    Private Sub TwtAuthenticate()

        Try

            sbarExMsg.Text = ""

            sbarWait.Visible = True
            sbarStatus.Text = "Authenticating User with Twitter ..."

            Dim tAuth As New TwitAuthorize

            WebAuthResponse = UserAuthInfo

            With WebAuthResponse

                ' "oob" asks for an out-of-band request token, so Twitter shows the user a PIN
                ' instead of redirecting to a callback.
                .AppAuthorizationToken = OAuthUtility.GetRequestToken(.AppAccessKey, .AppAccessSecret, "oob")

                tAuth.webBrowse.Navigate(OAuthUtility.BuildAuthorizationUri(.AppAuthorizationToken.Token))

                ' The access-token request below reads .AccessPIN, so by the time the dialog
                ' returns OK a PIN must be in that field. Any other dialog result throws, skips
                ' the remaining steps and reaches the Catch.
                If tAuth.ShowDialog = Windows.Forms.DialogResult.OK Then
                    sbarExMsg.Text = "Authentication PIN: " & .AccessPIN
                Else
                    Throw New System.ApplicationException("Twitter Authorization Failed or Canceled by User")
                End If

                .UserAccessToken = OAuthUtility.GetAccessToken(.AppAccessKey, .AppAccessSecret, .AppAuthorizationToken.Token, .AccessPIN)

            End With

            ' UserAuthInfo is replaced only when the exchange returned a real user id. The three
            ' calls below then act on whatever UserAuthInfo holds.
            If WebAuthResponse.UserAccessToken.UserId > 0 Then UserAuthInfo = WebAuthResponse

            GetTwtUserDetails()
            UpdateAuthorizedUser()

            SaveLastUser()

            sbarWait.Visible = False
            sbarStatus.Text = "Ready"

        Catch ex As Exception
            sbarExMsg.Text = ex.Message
            sbarWait.Visible = False
            sbarStatus.Text = "Ready"
        End Try
    End Sub

    ''' <summary>
    ''' Writes UserAuthInfo to LastUser.bin. Any error is swallowed, so a failed write leaves no
    ''' sign in the UI.
    ''' </summary>
    Private Sub SaveLastUser()

        Try
            Dim sFName As String = (sAppDataStorage & "\LastUser.bin").Replace("\\", "\")
            twtUserAuthInfo.SerializeUserAuthInfo(UserAuthInfo, sFName)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stores or refreshes the current account in AuthorizedUsers under its screen name, saves the
    ''' whole dictionary to AuthorizedUsers.bin and reloads the combo. Nothing happens when the
    ''' screen name is empty.
    ''' </summary>
    Private Sub UpdateAuthorizedUser()

        Try

            With UserAuthInfo

                If .UserAccessToken.ScreenName.Length > 0 Then

                    If Not AuthorizedUsers.ContainsKey(.UserAccessToken.ScreenName) Then AuthorizedUsers.Add(.UserAccessToken.ScreenName, UserAuthInfo)

                    ' These field-by-field assignments give an existing entry the new PIN, keys
                    ' and tokens while the dictionary keeps the same object.
                    AuthorizedUsers.Item(.UserAccessToken.ScreenName).AccessPIN = .AccessPIN
                    AuthorizedUsers.Item(.UserAccessToken.ScreenName).AppAccessKey = .AppAccessKey
                    AuthorizedUsers.Item(.UserAccessToken.ScreenName).AppAccessSecret = .AppAccessSecret
                    AuthorizedUsers.Item(.UserAccessToken.ScreenName).AppAuthorizationToken = .AppAuthorizationToken
                    AuthorizedUsers.Item(.UserAccessToken.ScreenName).UserAccessToken = .UserAccessToken

                    Dim sFName As String = (sAppDataStorage & "\AuthorizedUsers.bin").Replace("\\", "\")

                    twtUserAuthInfo.SerializeDictionary(AuthorizedUsers, sFName)

                    UpdateUserCombo()

                End If

            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the profile of the account in UserAuthInfo and shows its picture, handle, name,
    ''' location and description tooltip.
    ''' </summary>
    Private Sub GetTwtUserDetails()

        Try

            ToolTip1.SetToolTip(picTwtUser, "")

            ' The API is called only while more than 5 requests remain in the 15-minute rate-limit
            ' window.
            If MyRateLimit15.CurrentRateLimit > 5 Then

                Dim oAuth As New OAuthTokens

                With UserAuthInfo
                    oAuth.AccessToken = .UserAccessToken.Token
                    oAuth.AccessTokenSecret = .UserAccessToken.TokenSecret

                    oAuth.ConsumerKey = .AppAccessKey
                    oAuth.ConsumerSecret = .AppAccessSecret
                End With

                Dim WebResponse As TwitterResponse(Of TwitterUser) = TwitterUser.Show(oAuth, UserAuthInfo.UserAccessToken.UserId)
                ' The local rate-limit tracker is updated from every response, successful or not.
                RateLimitUpdate_Local(WebResponse.RateLimiting)

                If WebResponse.Result = RequestResult.Success Then
                    ' CurrentTwitterUser changes only on success. After a failed call or an
                    ' exhausted limit, the earlier user, if any, is still displayed below.
                    CurrentTwitterUser = WebResponse.ResponseObject
                End If

            Else

                sbarExMsg.Text = "Twitter Rate Limit exhausted - please try again latter (779)"

            End If

            If IsNothing(CurrentTwitterUser) Then

                picTwtUser.Image = Nothing
                cmbTUsers.Text = ""
                lbUserInfo.Text = ""
                ToolTip1.SetToolTip(picTwtUser, "")

            Else

                picTwtUser.Load(CurrentTwitterUser.ProfileImageLocation)
                cmbTUsers.Text = "@" & CurrentTwitterUser.ScreenName
                lbUserInfo.Text = CurrentTwitterUser.Name & vbCrLf & CurrentTwitterUser.Location

                Dim sD As String = CurrentTwitterUser.Description

                ' A long single-line description is broken at the first space at or after its
                ' midpoint. For a 50-character text the search starts at index 25; a space at 27
                ' gives characters 0–26, a line break, then text from index 28. With no such
                ' space, IndexOf returns -1 and the text is left as it is.
                If (sD.Length > 40) AndAlso (sD.IndexOf(vbCr) = -1) Then
                    Dim iIX As Integer = sD.IndexOf(" "c, sD.Length \ 2)
                    If iIX > 0 Then sD = sD.Substring(0, iIX) & vbCrLf & sD.Substring(iIX + 1)
                End If

                ToolTip1.SetToolTip(picTwtUser, sD)

            End If

        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Builds one hidden 546x94 tweet panel with its child controls and stores it in TweetPanels.
    ''' All child names share the same three-digit suffix.
    ''' </summary>
    Private Sub CreateTweetPanel()

        Try

            If Me.Controls.ContainsKey("panTweet") Then Me.Controls.RemoveByKey("panTweet")

            Dim panTweet As New Panel
            With panTweet
                ' The suffix is TweetPanels.Count before the add below, so the first panel is
                ' "panTweet000" and is stored under key 0. The suffix matches the key as long as
                ' panels are only ever added.
                .Name = "panTweet" & TweetPanels.Count.ToString("000")
                .Size = New Size(546, 94)
                .BackColor = Color.Transparent
                .BackgroundImage = My.Resources.twtPanelBack
                .BackgroundImageLayout = ImageLayout.None

                .Visible = False
            End With

            Dim panUPic As New Panel
            With panUPic
                .Name = "panTUPic" & TweetPanels.Count.ToString("000")
                .BackColor = Color.Transparent
                .Location = New Point(3, 3)
                .Margin = New Padding(0)
                .Size = New Size(50, 50)
            End With

            Dim picUPic As New PictureBox
            With picUPic
                .Name = "picTUPic" & TweetPanels.Count.ToString("000")
                .Location = New Point(2, 2)
                .Size = New Size(46, 46)
                .Image = My.Resources.TUserAvatar01
                .Margin = New Padding(0)
                .Padding = New Padding(0)
                .Cursor = Cursors.Hand
                .SizeMode = PictureBoxSizeMode.StretchImage
                AddHandler .MouseClick, AddressOf UPicClicked
            End With
            panUPic.Controls.Add(picUPic)

            Dim lbUName As New Label
            With lbUName
                .Name = "lbTUName" & TweetPanels.Count.ToString("000")
                ' A label Tag of -1 means no loaded tweet is attached, and ULabelClicked ignores
                ' clicks while the Tag holds that value.
                .Tag = -1
                .AutoSize = True
                .Font = New Font("Segoe UI Semibold", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = System.Drawing.Color.DarkCyan
                .Location = New Point(3, 59)
                .Size = New Size(126, 13)
                .Cursor = Cursors.Hand
                .Text = ""
                AddHandler .MouseClick, AddressOf ULabelClicked
            End With

            Dim txTxt As New TransparentRichTextBox
            With txTxt
                .Name = "txTText" & TweetPanels.Count.ToString("000")
                .BorderStyle = BorderStyle.None
                .Location = New Point(60, 6)
                .Font = New Font("Segoe UI", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                .ReadOnly = True
                .AutoSize = False
                .Size = New Size(480, 44)
                .Text = ""
                AddHandler .LinkClicked, AddressOf TweetLinkClicked
                AddHandler .MouseMove, AddressOf txTwtText_MouseMove
                AddHandler .MouseClick, AddressOf TweetWordClick
            End With

            Dim lbTNo As New Label
            With lbTNo
                .Name = "lbTwtNO" & TweetPanels.Count.ToString("000")
                .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                .AutoSize = False
                .BackColor = Color.Transparent
                .Font = New Font("Segoe UI Semibold", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.DarkSlateGray
                .Location = New Point(490, 60)
                .Size = New Size(44, 17)
                .Text = "#"
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            Dim picTDetail As New PictureBox
            With picTDetail
                .Name = "picTDetail" & TweetPanels.Count.ToString("000")
                .Image = My.Resources.btnInfo26
                .Location = New Point(150, 56)
                .Size = New Size(26, 26)
                .SizeMode = PictureBoxSizeMode.StretchImage

                ToolTip1.SetToolTip(picTDetail, "Show Detail in Browser")

                AddHandler .Click, AddressOf TweetDetail_Click
                AddHandler .MouseEnter, AddressOf button_MouseEnter
                AddHandler .MouseLeave, AddressOf button_MouseLeave
                AddHandler .MouseDown, AddressOf button_MouseDown
            End With

            Dim picTReply As New PictureBox
            With picTReply
                .Name = "picTReply" & TweetPanels.Count.ToString("000")
                .Image = My.Resources.btnReply26
                .Location = New Point(190, 56)
                .Size = New Size(26, 26)
                .SizeMode = PictureBoxSizeMode.Zoom

                ToolTip1.SetToolTip(picTReply, "Reply To Author")

                AddHandler .Click, AddressOf TweetReply
                AddHandler .MouseEnter, AddressOf button_MouseEnter
                AddHandler .MouseLeave, AddressOf button_MouseLeave
                AddHandler .MouseDown, AddressOf button_MouseDown
            End With

            Dim picTRetweet As New PictureBox
            With picTRetweet
                .Name = "picTRetweet" & TweetPanels.Count.ToString("000")
                .Image = My.Resources.btnRT26
                .Location = New Point(230, 56)
                .Size = New Size(26, 26)
                .SizeMode = PictureBoxSizeMode.Zoom

                ToolTip1.SetToolTip(picTRetweet, "Retweet")

                AddHandler .Click, AddressOf RetweetCurrent
                AddHandler .MouseEnter, AddressOf button_MouseEnter
                AddHandler .MouseLeave, AddressOf button_MouseLeave
                AddHandler .MouseDown, AddressOf button_MouseDown
            End With

            Dim picTUFavor As New PictureBox
            With picTUFavor
                .Name = "picFavorite" & TweetPanels.Count.ToString("000")
                .Image = My.Resources.btnFav26
                .Location = New Point(270, 56)
                .Size = New Size(26, 26)
                .SizeMode = PictureBoxSizeMode.Zoom

                ToolTip1.SetToolTip(picTUFavor, "Mark As Favorite")

                AddHandler .Click, AddressOf FavorCurrent
                AddHandler .MouseEnter, AddressOf button_MouseEnter
                AddHandler .MouseLeave, AddressOf button_MouseLeave
                AddHandler .MouseDown, AddressOf button_MouseDown
            End With

            Dim lbTRtCnt As New Label
            With lbTRtCnt
                .Name = "lbRTCount" & TweetPanels.Count.ToString("000")
                .Font = New Font("Segoe UI Semibold", 8.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.OrangeRed
                .Location = New Point(320, 62)
                .TextAlign = ContentAlignment.MiddleRight
                .Size = New Size(128, 13)
                .Text = ""
            End With

            Dim picUpdateRT As New PictureBox
            With picUpdateRT
                .Name = "picRtRefresh"
                .Image = My.Resources.btnRefresh30_Disabled
                .Location = New Point(450, 56)
                .Size = New Size(26, 26)
                .SizeMode = PictureBoxSizeMode.Zoom

                ToolTip1.SetToolTip(picUpdateRT, "Refresh Retweet Count")

                AddHandler .Click, AddressOf TweetReload
                AddHandler .MouseEnter, AddressOf button_MouseEnter
                AddHandler .MouseLeave, AddressOf button_MouseLeave
                AddHandler .MouseDown, AddressOf button_MouseDown
            End With

            ' Controls earlier in the Controls collection sit higher in the z-order, so lbTNo is
            ' drawn above any sibling it overlaps.
            panTweet.Controls.AddRange({lbTNo, panUPic, lbUName, txTxt, picTDetail, picTReply, picTRetweet, picTUFavor, lbTRtCnt, picUpdateRT})
            panTweet.Location = New Point(3, 3)

            AddHandler panTweet.MouseWheel, AddressOf mWheel_Scroll

            ' If any step above throws, the panel is never stored, and the next call reuses the
            ' same suffix.
            TweetPanels.Add(TweetPanels.Count, panTweet)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Shows a hand cursor over words that WordUnderMouse classifies as links, users or hashtags.
    ''' </summary>
    Private Sub txTwtText_MouseMove(sender As Object, e As MouseEventArgs)

        Try

            Dim txItem As TransparentRichTextBox = sender
            Dim iChr As Integer = txItem.GetCharIndexFromPosition(e.Location)

            ' GetCharIndexFromPosition returns the nearest character even when the pointer is past
            ' the text, so the first and last characters are treated as "not over a word".
            If (iChr = 0) OrElse (iChr = txItem.Text.Length - 1) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim cCrntWord As twtTweetWord = WordUnderMouse(txItem, iChr)

            With cCrntWord

                Select Case .WordType
                    ' A link also gets the hand cursor, but TweetWordClick acts only on users and
                    ' hashtags.
                    Case twtTweetWord.WORD_LINK, twtTweetWord.WORD_USER, twtTweetWord.WORD_HASHTAG
                        Me.Cursor = Cursors.Hand
                    Case Else
                        Me.Cursor = Cursors.Default
                End Select

            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Finds the tweet behind a clicked name label. It takes PanelIDX from the twtTweet in the
    ''' parent panel's Tag, looks up "lbTUName" plus that three-digit suffix, and reads the label's
    ''' Tag as the index into LoadedTweets.
    ''' </summary>
    Private Sub ULabelClicked(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        Try

            Dim cPanel As Panel = sender.parent()
            Dim sIDX As Integer = CType(cPanel.Tag, twtTweet).PanelIDX
            Dim iIDX As Integer = CInt(cPanel.Controls("lbTUName" & sIDX.ToString("000")).Tag)

            If iIDX > -1 Then

                Dim cTweet As twtTweet = LoadedTweets.Item(iIDX)

                UserClick(cTweet.AuthorName)

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The picture box sits inside panUPic, which sits inside the tweet panel, so Parent.Parent is
    ''' the panel whose Tag holds the twtTweet.
    ''' </summary>
    Private Sub UPicClicked(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        Try

            Dim cTweet As twtTweet = sender.Parent.Parent.Tag

            UserClick(cTweet.AuthorName)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Acts on clicks over user names and hashtags. Links are handled by the LinkClicked handler
    ''' attached in CreateTweetPanel.
    ''' </summary>
    Private Sub TweetWordClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        Try

            Dim txItem As TransparentRichTextBox = sender
            Dim iChr As Integer = txItem.GetCharIndexFromPosition(e.Location)

            ' Unlike the hover handler, only index 0 is skipped here, so a click on the last
            ' character is still looked up.
            If (iChr = 0) Then Exit Sub

            Dim cCrntWord As twtTweetWord = WordUnderMouse(txItem, iChr)

            With cCrntWord

                Select Case .WordType

                    Case twtTweetWord.WORD_USER

                        UserClick(.Word)

                    Case twtTweetWord.WORD_HASHTAG

                        ' Every '#' is removed and one is added back as %23, its URL-encoded form,
                        ' so "#vbnet" becomes search?q=%23vbnet.
                        Dim sSearchURL As String = "http://twitter.com/search?q=" & "%23" & .Word.Replace("#", "")

                        Process.Start(sSearchURL)

                    Case Else

                End Select

            End With

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Opens the in-app profile dialog for a screen name, or the public profile page in the browser
    ''' when the 180-request window has 100 or fewer calls left.
    ''' </summary>
    Private Sub UserClick(ByVal sUName As String)

        Try

            ' Replace removes every '@' at once, so the loop ends after its first pass.
            Do While sUName.IndexOf("@") > -1
                sUName = sUName.Replace("@", "")
            Loop

            If MyRateLimit180.CurrentRateLimit > 100 Then

                Dim tUser As TwitterUser = GetTUserByScreenName350(sUName)

                ' A user id of 0 or less is treated as "not found", and nothing is shown.
                If tUser.Id > 0 Then

                    Dim uDetail As New userDetail
                    uDetail.tUser = tUser
                    uDetail.LoadUser()

                    uDetail.ShowDialog()
                    ' The dialog is disposed right after it closes, so each click creates a new
                    ' userDetail.
                    uDetail.Dispose()

                End If

            Else

                Dim sProfileURL As String = "http://twitter.com/" & sUName

                Process.Start(sProfileURL)

            End If

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Scans the List(Of twtTweetWord) held in the text box's Tag for the first word whose
    ''' inclusive StartIDX..EndIDX range contains the index. A word spanning 10–15 matches both
    ''' index 10 and index 15.
    ''' </summary>
    Private Function WordUnderMouse(sender As TransparentRichTextBox, ByVal iCharIDX As Integer) As twtTweetWord

        Try
            Dim cWord As New twtTweetWord
            Dim cWords As List(Of twtTweetWord) = sender.Tag

            For i = 0 To cWords.Count - 1
                If (iCharIDX >= cWords.Item(i).StartIDX) AndAlso (iCharIDX <= cWords.Item(i).EndIDX) Then
                    cWord = cWords.Item(i)
                    Exit For
                End If
            Next

            Return cWord

        Catch ex As Exception
            ' A missing or wrongly typed Tag ends up here, and like a miss it returns a new empty
            ' twtTweetWord instead of Nothing, so callers can read WordType without a null check.
            Return New twtTweetWord
        End Try
    End Function

End Class
