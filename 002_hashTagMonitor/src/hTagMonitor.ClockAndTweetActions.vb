' Handles the monitor form's periodic clock, its scroll arrows, the preset and account selectors,
' and the per-tweet actions (reply, retweet, favourite, new tweet). Each tick of tmrClock updates
' the refresh icon, syncs the preset combo with the form's current options and, unless a search is
' already running, calls Search to pull newer tweets. The tweet actions build OAuthTokens from the
' shared UserAuthInfo and call Twitterizer, then update the clicked panel, whose Tag holds its
' twtTweet. Scrolling goes through ScrollTweets and LoadTweets, and the arrow handlers then move
' the picScroll thumb to match the new top index.
Imports System.Threading
Imports System.Web
Imports Twitterizer
Imports cdwLicense
Imports CommonLibrary
Imports System.Media

Partial Public Class hTagMonitor
    Inherits System.Windows.Forms.Form

    'These first few sub/functions handle the user seleting from the dropdown
    Private Sub cmbTUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTUsers.SelectedIndexChanged
        ' Changing the account replaces the shared UserAuthInfo that every tweet action reads its
        ' OAuth tokens from, so later retweets and favourites go out as the newly chosen user.
        Try
            If cmbTUsers.SelectedIndex > -1 Then

                'SINGLES Behavior
                UserAuthInfo = CType(cmbTUsers.SelectedItem, twtUserAuthInfo)
                GetTwtUserDetails()

                ' Each visible panel is redrawn from the twtTweet in its Tag so that per-user
                ' state is shown for the new account; hidden panels are skipped.
                For i As Integer = 0 To TweetPanels.Count - 1
                    If TweetPanels(i).Visible Then SetTweetPanel(CType(TweetPanels(i).Tag, twtTweet))
                Next
            End If
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Returns the name of the first saved preset whose Hash equals that of tSrchOpt, not a
    ''' Boolean; no match, or any exception, yields an empty string.
    ''' </summary>
    Friend Function IsSavedPreset(tSrchOpt As twtSearchOptions) As String
        Try
            Dim sTweetHashTags As String = tSrchOpt.Hash
            For Each opPresetItem As twtSearchOptions In SavedSearchPresets.Values
                If opPresetItem.Hash = sTweetHashTags Then
                    Return opPresetItem.Name
                End If
            Next

            Return ""
        Catch ex As Exception
            'ignore all errors and return a blank string
            Return ""
        End Try
    End Function
    Private Sub lstUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUsers.SelectedIndexChanged
    End Sub

    'Used for auto scroll.
    Private Function MouseOverPanels() As Boolean
        ' Builds a rectangle from the form, panTweets and first-panel offsets. Its height is
        ' TweetPanels(0).Height times (key + 1) of the last visible panel visited, so all panels
        ' are taken to share the first one's height. Example: height 80 with panels 0 to 4 visible
        ' gives a bottom edge 400 below the top.
        Try
            Dim PntMouse As Point = Cursor.Position
            Dim PntTweetFrom As Point = New Point(Me.Location.X + panTweets.Location.X + TweetPanels(0).Location.X, _
                        Me.Location.Y + panTweets.Location.Y + TweetPanels(0).Location.Y)
            Dim PntTweetTo As Point = New Point(PntTweetFrom.X, PntTweetFrom.Y)
            For Each i As Integer In TweetPanels.Keys
                If TweetPanels(i).Visible Then
                    PntTweetTo = New Point(PntTweetFrom.X + TweetPanels(i).Width, _
                                   PntTweetFrom.Y + TweetPanels(0).Height * (i + 1))
                End If
            Next
            ' If no panel is visible, PntTweetTo.Y still equals PntTweetFrom.Y and the result is
            ' False. And binds tighter than AndAlso here, so each axis test pairs its two bounds.
            If Not PntTweetTo.Y = PntTweetFrom.Y AndAlso _
              PntMouse.X >= PntTweetFrom.X And PntMouse.X <= PntTweetTo.X AndAlso _
              PntMouse.Y >= PntTweetFrom.Y And PntMouse.Y <= PntTweetTo.Y Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception, such as TweetPanels having no key 0, reports the mouse as over the
            ' panels.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The timer is switched off for the whole tick and switched back on in both the success and
    ''' the catch path, so a slow Search can't start a second overlapping tick.
    ''' </summary>
    Private Sub tmrClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        Try
            tmrClock.Enabled = False

            'handles auto refresh function.
            If picLoadTweets.Enabled AndAlso Not bMOverRefresh Then
                ' The refresh icon turns red when the form's SearchChangeHash no longer matches
                ' sSrchCompHash, the hash kept for the last search. This is skipped while
                ' bMOverRefresh is set, so the hover image is left alone.
                If SrchOptFromForm.SearchChangeHash <> sSrchCompHash Then picLoadTweets.Image = My.Resources.btnRefreshRed26 _
                    Else picLoadTweets.Image = My.Resources.btnRefresh26
            End If

            SynchPresetSelection()

            ' While a search is still running the clock text is tinted and no new search starts;
            ' otherwise Search decides whether a new request is due.
            If bRunningSearch Then
                sbarClock.ForeColor = System.Drawing.Color.FromArgb(220, 85, 56)
            Else
                Search()
                sbarClock.ForeColor = Color.Silver
            End If
            sbarClock.Text = Now.ToString
            tmrClock.Enabled = True
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
            tmrClock.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' When the form's options match a saved preset by PresetIdHash, that preset is selected;
    ''' otherwise the combo is cleared. Nothing happens while the dropdown is open, so the tick
    ''' doesn't override a choice the user is making.
    ''' </summary>
    Private Sub SynchPresetSelection()
        'used from the clock tick timer
        Try

            If Not cmbSavedDefs.DroppedDown Then
                Dim tSrcForm As twtSearchOptions = SrchOptFromForm()
                If PresetHashReference.ContainsKey(tSrcForm.PresetIdHash) Then
                    SelectPreset(PresetHashReference.Item(tSrcForm.PresetIdHash))
                Else
                    cmbSavedDefs.SelectedIndex = -1
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckLimits()
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Auto search runs only at licence level 1, with thread search options present and HashTags
    ''' longer than one character.
    ''' </summary>
    Private Sub Search()
        Try
            If iLicLevel = 1 AndAlso Not IsNothing(oThreadSrchOptions) AndAlso oThreadSrchOptions.HashTags.Length > 1 Then
                If oThreadSrchOptions.CheckForMoreTweets Then
                    'search is using since_id and max_id, we're just scanning thru tweets we
                    'haven't seen yet.
                    If Now.Subtract(dtLastSearch).TotalSeconds > iSearchReRunInterval Then
                        ' In the update path a new scan starts only once more than
                        ' iSearchReRunInterval seconds have passed since dtLastSearch. Example:
                        ' with an interval of 60, a tick 45 seconds after the last search does
                        ' nothing.
                        StartScan(SRCH_UPDATE)
                    End If
                Else
                    'search is using since or until, we're doing a new search to look
                    'for brand new tweets, starting at a specific date.
                    StartNewSearch()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' All time-window and recent-count controls follow the checkbox together, so they can only be
    ''' edited while limiting is on.
    ''' </summary>
    Private Sub chkLimitTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLimitTo.CheckedChanged
        Try
            opt12h.Enabled = chkLimitTo.Checked
            opt24h.Enabled = chkLimitTo.Checked
            opt48h.Enabled = chkLimitTo.Checked
            optRecentCount.Enabled = chkLimitTo.Checked
            txRecentCount.Enabled = chkLimitTo.Checked
            lbrecentCount.Enabled = chkLimitTo.Checked

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by the label and the picture; it acts only when NewTweets holds at least one tweet.
    ''' </summary>
    Private Sub lbNewTweetsInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbNewTweetsInfo.Click, picAddNewTweets.Click
        Try
            If NewTweets.Count > 0 Then
                AddNewAndLoad()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Maps the thumb's Y position onto a top index in LoadedTweets. Example: 50 loaded tweets and
    ''' 10 panels give a range of 40; track 300 minus thumb 60 gives 240; thumb at Y 120 gives 40 *
    ''' 120 \ 240 = 20.
    ''' </summary>
    Private Function CalcScrollTweet() As Integer
        'function calcs and returns the index of the first tweet that should be loaded
        'based on the position of the scrollbar.  
        Try
            ' With no more tweets than panels there is nothing to scroll and the top index is 0.
            If LoadedTweets.Count <= TweetPanels.Count Then Return 0

            Dim iDelta As Integer = panScroll.Height - picScroll.Height 'the max range of movement for the scrollbar tick
            Dim iScrollTweetIDX As Integer = (LoadedTweets.Count - TweetPanels.Count) * picScroll.Location.Y \ iDelta 'the index and tweet will be loaded based on where the scroll is
            'iScrollTweetIDX is a zero based count and its value can be compared back to LoadedTweets directly
            If iScrollTweetIDX > LoadedTweets.Count - TweetPanels.Count Then iScrollTweetIDX = LoadedTweets.Count - TweetPanels.Count
            Return iScrollTweetIDX
        Catch ex As Exception
            ' A zero iDelta (thumb as tall as its track) makes the integer division throw, which
            ' lands here and returns 0.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Registration runs between FadeOut and FadeIn, and oLicense is then rebuilt from the registry
    ''' key and data folder so that later checks read the new registration. Errors are rethrown to
    ''' the caller.
    ''' </summary>
    Private Sub Register()
        Try
            FadeOut(0.5F)
            Dim oClicense As New cdwLicense.License
            oClicense.Register(sAppDataStorage, sRegKeyRoot, Application.ProductName, sAppCode, False, 0.0004F, 0, "")
            oLicense = New cdwLicense.clsCDWLicense(sRegKeyRoot, sAppDataStorage, "", "", "", "")
            FadeIn(1.0F)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Menu and Bottom Bar Action Methods"
    ''' <summary>
    ''' Opens the page in the default browser through Process.Start; any failure is ignored.
    ''' </summary>
    Private Sub picLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.Click
        Try
            System.Diagnostics.Process.Start("http://www.caldaria.example/Products.aspx")
        Catch ex As Exception

        End Try
    End Sub

    Friend Sub GoToFAQ()
        Try
            System.Diagnostics.Process.Start("http://www.caldaria.example/ProductPages/hTagMonitorFAQ.aspx")
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Tweet Actions"

    ''' <summary>
    ''' The sender is a control inside a tweet panel whose Tag is the twtTweet, and the tweet's ID
    ''' and author are passed on as the reply target.
    ''' </summary>
    Private Sub TweetReply(ByVal sender As Object, ByVal e As System.EventArgs)
        'Even though this follows the same format as other tweet hanlders
        'Most of the work takes place in the called sub SetupNewTweet
        Try
            sbarExMsg.Text = ""
            Dim tTwt As twtTweet = CType(CType(sender.Parent, Panel).Tag, twtTweet)
            SetupNewTweet(tTwt.ID, tTwt.AuthorName)
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    Friend Sub TweetUs()
        Try
            sbarExMsg.Text = ""
            ' The flag passed as True sets bIgnoreHTFlag on the new-tweet dialog, unlike the plain
            ' new-tweet button.
            SetupNewTweet(0, "CaldaRia #HTMonitor ", True)
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The sender must be a PictureBox placed directly on a tweet panel. A bad cast throws and ends
    ''' up as the status-bar message.
    ''' </summary>
    Private Sub RetweetCurrent(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            sbarExMsg.Text = ""
            Me.Cursor = Cursors.WaitCursor
            Dim pnlTweet As Panel = CType(CType(sender, PictureBox).Parent, Panel)
            Dim tTwt As twtTweet = CType(pnlTweet.Tag, twtTweet)

            Dim oTokens As New OAuthTokens
            With UserAuthInfo

                ' An empty or blank token secret is rejected before any request is built, so no
                ' call is made with incomplete credentials.
                If UserAuthInfo.UserAccessToken.TokenSecret.Trim.Length = 0 Then
                    Throw New ApplicationException("Invalid User Credentials (2302)")
                End If

                oTokens.AccessToken = .UserAccessToken.Token
                oTokens.AccessTokenSecret = .UserAccessToken.TokenSecret
                oTokens.ConsumerKey = .AppAccessKey
                oTokens.ConsumerSecret = .AppAccessSecret
            End With

            Dim twtRslt As TwitterResponse(Of TwitterStatus) = TwitterStatus.Retweet(oTokens, tTwt.ID)
            ' Rate-limit data is recorded whether the retweet succeeds or fails.
            RateLimitUpdate_Local(twtRslt.RateLimiting)
            If twtRslt.Result = RequestResult.Success Then
                If CurrentSrchOptions.PlaySounds Then PlayTweetOK()

                sbarExMsg.Text = "ReTweet Posted to Twitter"
                With twtRslt.ResponseObject
                    tTwt.RetweetCount = .RetweetCount
                    ' The current user's id is added to RetweetedBy only when the response says
                    ' Retweeted.
                    If .Retweeted Then tTwt.RetweetedBy.Add(UserAuthInfo.UserAccessToken.UserId)
                End With
                If tTwt.RetweetCount > 0 Then
                    ' Labels are found by name, with the panel index padded to three digits.
                    ' Example: PanelIDX 7 gives "lbRTCount007". A zero count hides the label
                    ' rather than showing 0.
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Text = "Retweet Count: " & tTwt.RetweetCount.ToString()
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Visible = True
                Else
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Text = "Retweet Count: "
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Visible = False
                End If
            Else
                If CurrentSrchOptions.PlaySounds Then PlayTweetFail()
                ' A failed request plays the failure sound (if enabled) and then throws, so the
                ' Twitter error text reaches the status bar through the catch.
                Throw New ApplicationException(twtRslt.ErrorMessage)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            sbarExMsg.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same token and panel handling as RetweetCurrent, but it creates a favourite. Before adding
    ''' the id of CurrentTwitterUser to RetweetedBy or FavoredBy it checks that the id is not
    ''' already there.
    ''' </summary>
    Private Sub FavorCurrent(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            sbarExMsg.Text = ""
            Me.Cursor = Cursors.WaitCursor
            Dim pnlTweet As Panel = CType(CType(sender, PictureBox).Parent, Panel)
            Dim tTwt As twtTweet = CType(pnlTweet.Tag, twtTweet)
            Dim oTokens As New OAuthTokens
            With UserAuthInfo
                If UserAuthInfo.UserAccessToken.TokenSecret.Trim.Length = 0 Then
                    Throw New ApplicationException("Invalid User Credentials (2302)")
                End If
                oTokens.AccessToken = .UserAccessToken.Token
                oTokens.AccessTokenSecret = .UserAccessToken.TokenSecret
                oTokens.ConsumerKey = .AppAccessKey
                oTokens.ConsumerSecret = .AppAccessSecret
            End With

            Dim twtRslt As TwitterResponse(Of TwitterStatus) = TwitterFavorite.Create(oTokens, tTwt.ID)
            RateLimitUpdate_Local(twtRslt.RateLimiting)

            If twtRslt.Result = RequestResult.Success Then
                sbarExMsg.Text = "Tweet Favored"
                With twtRslt.ResponseObject
                    tTwt.RetweetCount = .RetweetCount
                    If .Retweeted AndAlso Not tTwt.RetweetedBy.Contains(CurrentTwitterUser.Id) Then
                        tTwt.RetweetedBy.Add(CurrentTwitterUser.Id)
                    End If
                    If .IsFavorited = True AndAlso Not tTwt.FavoredBy.Contains(CurrentTwitterUser.Id) Then
                        tTwt.FavoredBy.Add(CurrentTwitterUser.Id)
                    End If

                End With
                If tTwt.RetweetCount > 0 Then
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Text = "Retweet Count: " & tTwt.RetweetCount.ToString()
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Visible = True
                Else
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Text = "Retweet Count: "
                    pnlTweet.Controls("lbRTCount" & tTwt.PanelIDX.ToString("000")).Visible = False
                End If

                ' After a successful favourite the button shows the favourited image and is
                ' disabled, so the same panel cannot send the request again.
                CType(sender, PictureBox).Image = My.Resources.btnFav26_FAVed
                CType(sender, PictureBox).Enabled = False
            Else
                Throw New ApplicationException(twtRslt.ErrorMessage)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            sbarExMsg.Text = ex.Message
        End Try
    End Sub
#End Region

#Region "New Tweet Actions"
    Private Sub cmdTweet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTweet.Click
        ' A reply ID of 0 and an empty name open the dialog for a fresh tweet rather than a reply.
        SetupNewTweet(0, "")
    End Sub
    ''' <summary>
    ''' Load reads the whole resource stream before Play. Any exception is swallowed, so a sound
    ''' problem never interrupts the tweet action that called it.
    ''' </summary>
    Friend Sub PlayTweetOK()
        Try
            Dim splTweetOK As New SoundPlayer
            splTweetOK.Stream = My.Resources.tweet3
            splTweetOK.Load()
            splTweetOK.Play()
            splTweetOK.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Friend Sub PlayTweetFail()
        Try
            Dim splTweetFail As New SoundPlayer
            splTweetFail.Stream = My.Resources._error
            splTweetFail.Load()
            splTweetFail.Play()
            splTweetFail.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Callers pass 0 and an empty name for a new tweet, or a tweet's ID and author name for a
    ''' reply. The dialog gets the tokens and the trimmed hashtag text from txHashTags.
    ''' </summary>
    Private Sub SetupNewTweet(ByVal lngInReplyTo As Long, ByVal sInReplyToName As String, Optional ByVal bIgnoreHTagFlag As Boolean = False)
        Try
            sbarExMsg.Text = ""
            Dim oTokens As OAuthTokens = New OAuthTokens()
            With UserAuthInfo
                If UserAuthInfo.UserAccessToken.TokenSecret.Trim.Length = 0 Then
                    Throw New ApplicationException("Invalid User Credentials (2302)")
                End If
                oTokens.AccessToken = .UserAccessToken.Token
                oTokens.AccessTokenSecret = .UserAccessToken.TokenSecret
                oTokens.ConsumerKey = .AppAccessKey
                oTokens.ConsumerSecret = .AppAccessSecret
            End With


            Dim frmNewTweet As New CreateTweet()
            frmNewTweet.oTokens = oTokens
            frmNewTweet.sIncludeHTags = txHashTags.Text.Trim
            frmNewTweet.lngInReplyTo = lngInReplyTo
            frmNewTweet.sReplyToSName = sInReplyToName
            frmNewTweet.bIgnoreHTFlag = bIgnoreHTagFlag

            ' The status bar reports posted or canceled only from the dialog result; the dialog is
            ' disposed in both cases.
            If frmNewTweet.ShowDialog() = Windows.Forms.DialogResult.OK Then
                sbarExMsg.Text = "Tweet Posted to Twitter"
            Else
                sbarExMsg.Text = "Tweet Canceled by User"
            End If
            frmNewTweet.Dispose()

        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub
#End Region

    Private Sub hTagMonitor_MenuComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MenuComplete
    End Sub

    ''' <summary>
    ''' Moves the top visible tweet up or down and returns the new top index, or -1 on any error.
    ''' The current index comes from the IndexKey of the tweet in panel 0, which must be visible.
    ''' </summary>
    Private Function ScrollTweets(ByVal iDirection As Integer, ByVal iUnit As Integer) As Integer
        Try
            If TweetPanels(0).Visible = False Then Throw New ApplicationException("Invalid Tweet Selection (2492)")
            sbarExMsg.Text = ""
            Me.Cursor = Cursors.WaitCursor
            sbarWait.Visible = True

            Dim iCurrentTweetIDX As Integer = CType(TweetPanels(0).Tag, twtTweet).IndexKey 'the first visible tweet's actual list idx
            Dim iTargetTweetIDX As Integer = iCurrentTweetIDX
            Dim iScrollValue As Integer = 0
            'Determine what the target tweet's actual list idx should be
            Select Case iUnit
                ' SCROLL_BY_ONE moves one tweet and SCROLL_BY_SCREEN a full panel count. Any other
                ' unit is used only when it is above 2 and below the panel count; otherwise the
                ' step stays 0 and nothing moves.
                Case SCROLL_BY_ONE 'nav by single tweet
                    iScrollValue = 1
                Case SCROLL_BY_SCREEN 'nav by page
                    iScrollValue = TweetPanels.Count
                Case Else ' a custom value
                    If iUnit > 2 AndAlso iUnit < TweetPanels.Count Then iScrollValue = iUnit
            End Select
            Select Case iDirection
                Case SCROLL_UP 'scroll up
                    iTargetTweetIDX -= iScrollValue
                Case SCROLL_DOWN 'scroll down
                    iTargetTweetIDX += iScrollValue
            End Select
            'Keep the value of iTargetTweetIDX between min and max
            If iTargetTweetIDX < 0 Then iTargetTweetIDX = 0
            ' The target is clamped to the range 0 to (loaded minus panels). Example: top 35 with
            ' 10 panels and 50 tweets, scrolled down a screen, gives 45, clamped to 40.
            If iTargetTweetIDX > LoadedTweets.Count - TweetPanels.Count Then iTargetTweetIDX = LoadedTweets.Count - TweetPanels.Count
            'set up the load, only if the target tweet is different
            If iTargetTweetIDX <> iCurrentTweetIDX Then LoadTweets(iTargetTweetIDX)

            Me.Cursor = Cursors.Default
            sbarWait.Visible = False
            sbarStatus.Text = "Ready"
            Return iTargetTweetIDX
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' After scrolling, the thumb is placed in proportion to the new top index. A negative return
    ''' from ScrollTweets triggers a reload from the first tweet.
    ''' </summary>
    Private Sub picSTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSTop.Click
        Try
            Dim iNewTweetTopIDX As Integer = ScrollTweets(SCROLL_UP, SCROLL_BY_ONE)
            Dim iNewScrollTop As Integer = picScroll.Top
            Select Case iNewTweetTopIDX
                Case Is < 0
                    'bad idx 1-call reload
                    LoadTweets(0)
                Case Is = 0
                    'first tweet is current
                    iNewScrollTop = 0
                ' On the last page the thumb sits at the bottom of the track. This case is
                ' checked only after index 0 has been handled.
                Case Is >= LoadedTweets.Count - TweetPanels.Count
                    iNewScrollTop = panScroll.Height - picScroll.Height
                Case Else
                    'calc to new top val
                    iNewScrollTop = (iNewTweetTopIDX * (panScroll.Height - picScroll.Height)) \ (LoadedTweets.Count - TweetPanels.Count)
            End Select
            'Set the scroll bar based on the iNewScrollTop iVal
            picScroll.Top = iNewScrollTop
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Mirror of picSTop_Click for one tweet down, with the same thumb placement.
    ''' </summary>
    Private Sub picSBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSBottom.Click
        Try
            Dim iNewTweetTopIDX As Integer = ScrollTweets(SCROLL_DOWN, SCROLL_BY_ONE)
            Dim iNewScrollTop As Integer = picScroll.Top
            Select Case iNewTweetTopIDX
                Case Is < 0
                    'bad idx 1-call reload
                    LoadTweets(0)
                Case Is = 0
                    'first tweet is current
                    iNewScrollTop = 0
                ' On the last page the thumb is pinned to the bottom of its track. Index 0 is
                ' matched first by the case above.
                Case Is >= LoadedTweets.Count - TweetPanels.Count
                    iNewScrollTop = panScroll.Height - picScroll.Height
                Case Else
                    'calc to new top val
                    iNewScrollTop = (iNewTweetTopIDX * (panScroll.Height - picScroll.Height)) \ (LoadedTweets.Count - TweetPanels.Count)
            End Select
            'Set the scroll bar based on the iNewScrollTop iVal
            picScroll.Top = iNewScrollTop
        Catch ex As Exception

        End Try
    End Sub


    Private Sub mnuTweetUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTweetUs.Click
        Try
            TweetUs()
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The manager receives copies of every saved preset except the "  [None]  " entry, keyed by
    ''' name, so edits in the dialog don't touch SavedSearchPresets directly. With no preset
    ''' selected, the form's current options go in as the current definition.
    ''' </summary>
    Private Sub picManagePresets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picManagePresets.Click
        Try

            Dim srchManager As New srchManager
            With srchManager
                Dim oTmpSrchoptions As twtSearchOptions = SrchOptFromForm()
                .oSavedPresets = New Dictionary(Of String, twtSearchOptions)
                For Each spreset As twtSearchOptions In SavedSearchPresets.Values
                    If spreset.Name <> "  [None]  " Then .oSavedPresets.Add(spreset.Name, New twtSearchOptions(spreset))
                Next

                Dim sCurrentDefName As String = ""
                If cmbSavedDefs.SelectedIndex > -1 Then
                    sCurrentDefName = CType(cmbSavedDefs.SelectedItem, twtSearchOptions).Name
                Else
                    .oCurrentDefs = New twtSearchOptions(oTmpSrchoptions)
                End If
                .bShowToolTips = CurrentSrchOptions.ShowToolTips
                .SetTTips()
                .InitializeUI(sCurrentDefName)
                .ShowDialog()
                Dim sReturnPresetName As String = ""
                ' Only an index above 0 is remembered, and it is captured before InitializePresets
                ' rebuilds the combo.
                If cmbSavedDefs.SelectedIndex > 0 Then sReturnPresetName = CType(cmbSavedDefs.SelectedItem, twtSearchOptions).Name

                ' Presets are reread and the combo rebuilt after the dialog closes. The earlier
                ' selection is restored only if a preset with that name still exists.
                SavedSearchPresets = ReadPresets()
                InitializePresets()
                If sReturnPresetName.Length > 0 AndAlso SavedSearchPresets.ContainsKey(sReturnPresetName) Then
                    SelectPreset(sReturnPresetName)
                End If

                .Dispose()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub picManagePresets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picManagePresets.MouseDown
        Try
            CType(sender, PictureBox).Image = My.Resources.btnGear26_MClick
        Catch ex As Exception
        End Try
    End Sub
    Private Sub picManagePresets_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picManagePresets.MouseEnter
        Try
            CType(sender, PictureBox).Image = My.Resources.btnGear26_MOver
        Catch ex As Exception
        End Try
    End Sub
    Private Sub picManagePresets_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picManagePresets.MouseLeave
        Try
            CType(sender, PictureBox).Image = My.Resources.btnGear26
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Options are replaced only when the chosen preset's PresetIdHash differs from the form's. A
    ''' selection that already matches the form, as SynchPresetSelection makes, therefore does not
    ''' reload the options.
    ''' </summary>
    Private Sub cmbSavedDefs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSavedDefs.SelectedIndexChanged
        Try
            If cmbSavedDefs.SelectedIndex > -1 AndAlso SrchOptFromForm.PresetIdHash <> CType(cmbSavedDefs.SelectedItem, twtSearchOptions).PresetIdHash Then
                'intiate new appDef
                CurrentSrchOptions = New twtSearchOptions(CType(cmbSavedDefs.SelectedItem, twtSearchOptions))
                LoadSrchOpt()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txHashTags_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txHashTags.KeyPress
        'when enter is pressed, do a seach
        Try
            ' Enter hides the query info labels and starts a new search, but only at licence level
            ' 1. Other levels get a licence error on the status bar.
            If e.KeyChar = ControlChars.Cr Then
                lbQryInfoHeader.Visible = False
                lbQueryInfo.Visible = False
                If iLicLevel = 1 Then
                    StartNewSearch()
                Else
                    Throw New ApplicationException("Invalid License Key (1967")
                End If
                ' Marks Enter as handled so the text box does not process the key any further;
                ' this is skipped when an exception is thrown.
                e.Handled = True
            End If
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    Private Sub txHashTags_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txHashTags.TextChanged
        Try
            ' The refresh button is usable only with non-blank hashtag text. When disabled it goes
            ' back to the plain icon, because the clock tick updates the icon only while the
            ' button is enabled.
            picLoadTweets.Enabled = (txHashTags.Text.Trim.Length > 0)
            If picLoadTweets.Enabled = False Then picLoadTweets.Image = My.Resources.btnRefresh26
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuGoToFAQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGoToFAQ.Click
        ' Unlike GoToFAQ, an exception from Process.Start here is not caught in this handler.
        System.Diagnostics.Process.Start("http://www.caldaria.example/ProductPages/hTagMonitorFAQ.aspx")
    End Sub

    Private Sub mnuEMailUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEMailUs.Click
        Try
            ' Any exception from SendEmail is shown on the status bar instead of being raised.
            SendEmail()
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

End Class
