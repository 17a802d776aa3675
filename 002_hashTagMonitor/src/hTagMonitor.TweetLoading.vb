' Shows search results in a fixed set of tweet panels and keeps the status bar, the scroll tooltip
' and the new-tweet banner in step with them. AddNewAndLoad puts pending NewTweets ahead of
' LoadedTweets and calls LoadTweets(0). LoadTweets walks a window of LoadedTweets as wide as
' TweetPanels and passes each tweet to SetTweetPanel. SetTweetPanel may refresh counts and author
' data from Twitter, then SetTweetPanelDetail fills the panel's child controls, which it finds by
' name plus a three-digit panel suffix. SearchUpdate_Remote moves background search progress onto
' the UI thread, and the rest switches tooltips and rebuilds the author list.
Imports Twitterizer
Imports CommonLibrary
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports System.Threading

Partial Public Class hTagMonitor
    Inherits Form

#Region " hTagMonitor Class Declerations -- finish  "


#Region " Global Subs + Functions "

#Region " Form Event Handlers  -- OnFormLoad + Misc. "

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it wraps SearchUpdate_Local in the
    ''' twtFetchTweets._SearchUpdate delegate and runs it with Invoke, which blocks the caller until
    ''' the status bar is updated. Any exception is swallowed, so the caller is never interrupted.
    ''' </summary>
    Public Sub SearchUpdate_Remote(ByVal bCanceled As Boolean)

        Try
            If Me.InvokeRequired Then
                Dim d As New twtFetchTweets._SearchUpdate(AddressOf SearchUpdate_Local)
                Me.Invoke(d, New Object() {bCanceled})
            Else
                SearchUpdate_Local(bCanceled)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub SearchUpdate_Local(ByVal bCanceled As Boolean)

        Try
            ' Each follow-up page of a search reports here; True means that page failed.
            If bCanceled Then sbarExMsg.Text = "Loading more Tweets failed"
            ' Repaints the strip at once instead of waiting for the next paint message.
            sbarStrip.Refresh()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new dictionary keyed 0, 1, 2, ... in insertion order: every pending tweet first,
    ''' then the older loaded tweets, stopping at 1500 entries in total. Both sources are read by
    ''' Item(j) for j from 0 to Count-1, so they must be keyed contiguously from 0. A missing key
    ''' throws, and the Catch then leaves both collections unchanged.
    ''' </summary>
    Private Sub AddNewAndLoad()

        Try
            Dim dicNewTweets As New Dictionary(Of Integer, twtTweet)
            Dim j As Integer
            For j = 0 To NewTweets.Count - 1
                ' The key argument and the IndexKey initializer both read Count before Add runs,
                ' so each copy's IndexKey equals its key, and the panel label "# n" matches its
                ' position.
                dicNewTweets.Add(dicNewTweets.Count, New twtTweet(NewTweets.Item(j)) With {.IndexKey = dicNewTweets.Count})
            Next

            For j = 0 To LoadedTweets.Count - 1
                dicNewTweets.Add(dicNewTweets.Count, New twtTweet(LoadedTweets.Item(j)) With {.IndexKey = dicNewTweets.Count})
                ' Setting j past the bound ends the loop at Next. Example: with 3 new and 1499
                ' loaded tweets, the count reaches 1500 after 1497 loaded tweets have been added,
                ' so the last 2 are dropped.
                If dicNewTweets.Count = 1500 Then j = LoadedTweets.Count
            Next

            ' The pending set is emptied only after the merge succeeds, so a failure earlier keeps
            ' the pending tweets.
            NewTweets = New Dictionary(Of Integer, twtTweet)
            LoadedTweets = dicNewTweets
            ' Redraws from the first tweet, which is now the newest pending one.
            LoadTweets(0)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' iStartTweetIDX is a zero-based key into LoadedTweets. Panels show keys iStartTweetIDX
    ''' through iStartTweetIDX + TweetPanels.Count - 1, clipped at the last tweet. On error, the
    ''' wait icon and status are reset and the exception text goes to sbarExMsg.
    ''' </summary>
    Private Sub LoadTweets(ByVal iStartTweetIDX As Integer)

        Try
            sbarWait.Visible = True
            sbarStatus.Text = "Loading Tweets ..."
            sbarExMsg.Text = ""
            sbarStrip.Refresh()

            ' A one-based number, used only for the scroll tooltip and the top-of-list check.
            Dim iFirstTweet As Integer = iStartTweetIDX + 1
            Dim iTweet As Integer = iFirstTweet
            Dim i As Integer = 0

            If LoadedTweets.Count > 0 Then
                sbarSpring.Text = LoadedTweets.Count.ToString + " Tweets Loaded"
            Else
                sbarSpring.Text = ""
            End If

            lbNewTweetsInfo.Text = "There are " & NewTweets.Count.ToString & " new Tweets, Click here to load them."
            ' The banner text is always rebuilt, but the banner and its picture appear only while
            ' tweets are pending.
            lbNewTweetsInfo.Visible = (NewTweets.Count > 0)
            picAddNewTweets.Visible = (NewTweets.Count > 0)

            Dim j As Integer
            If LoadedTweets.Count = 0 Then
                panTweets.BackgroundImage = My.Resources.NoTweets
                For j = 0 To TweetPanels.Count - 1
                    TweetPanels.Item(j).Visible = False
                    ' The name label's Tag normally holds the tweet's IndexKey (set in
                    ' SetTweetPanelDetail). -1 marks the panel as holding no tweet.
                    TweetPanels.Item(j).Controls("lbTUName" & j.ToString("000")).Tag = -1
                Next
            Else
                panTweets.BackgroundImage = Nothing
                ' Panel i receives tweet j. PanelIDX tells SetTweetPanelDetail which panel's
                ' controls to fill.
                For j = iStartTweetIDX To iStartTweetIDX + TweetPanels.Count - 1
                    Dim twtTweet As twtTweet = LoadedTweets.Item(j)
                    twtTweet.PanelIDX = i
                    SetTweetPanel(twtTweet)
                    ' True when j is the last key (j >= Count - 1). Pushing j to the upper bound
                    ' makes Next end the loop after this panel. Example: 12 panels, 5 tweets,
                    ' start 0: the condition fires at j = 4, five panels are filled and i ends at
                    ' 5.
                    If LoadedTweets.Count < j + 2 Then
                        j = iStartTweetIDX + TweetPanels.Count
                    End If
                    TweetPanels.Item(i).Visible = True
                    TweetPanels.Item(i).Refresh()
                    i = i + 1
                    iTweet = iTweet + 1
                Next

                ' Hides the panels past the last filled one. In the example above, these are
                ' panels 5 to 11.
                For j = i To TweetPanels.Count - 1
                    TweetPanels.Item(j).Visible = False
                Next
            End If

            If iFirstTweet = 1 Then
                ' Moves the scroll thumb back to the top whenever the view starts at the first
                ' tweet.
                picScroll.Top = 0
            End If
            ' With start 0, 12 panels and 40 tweets this reads "Tweets 1 - 12 of 40".
            ToolTip1.SetToolTip(picScroll, "Tweets " & iFirstTweet.ToString & " - " & (iFirstTweet + TweetPanels.Count - 1).ToString & " of " & LoadedTweets.Count.ToString)

            ' The scroll bar appears only when there are more tweets than panels.
            panScroll.Visible = (LoadedTweets.Count > TweetPanels.Count)

            sbarWait.Visible = False
            sbarStatus.Text = "Ready"

        Catch ex As Exception
            sbarWait.Visible = False
            sbarStatus.Text = "Ready"
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Asks Twitter for fresh details only while MyRateLimit180.CurrentRateLimit is above 60;
    ''' otherwise the tweet is drawn from the data it already has. The current user's Id is added to
    ''' RetweetedBy or FavoredBy at most once and is never removed here. Any failure still draws the
    ''' panel.
    ''' </summary>
    Private Sub SetTweetPanel(ByVal tSetTweet As twtTweet)

        Try
            If MyRateLimit180.CurrentRateLimit > 60 Then
                Dim tTweet As TwitterResponse(Of TwitterStatus) = GetTweetDetail(tSetTweet.ID)
                ' The rate limit counter is updated from every response, before the result is
                ' checked, so failed calls count as well.
                Call RateLimitUpdate_Local(tTweet.RateLimiting)
                Dim twTweet As TwitterStatus
                If tTweet.Result = RequestResult.Success Then
                    twTweet = tTweet.ResponseObject
                    tSetTweet.RetweetCount = twTweet.RetweetCount
                    If twTweet.Retweeted Then
                        If Not tSetTweet.RetweetedBy.Contains(CurrentTwitterUser.Id) Then
                            tSetTweet.RetweetedBy.Add(CurrentTwitterUser.Id)
                        End If
                    End If
                    If twTweet.IsFavorited Then
                        If Not tSetTweet.FavoredBy.Contains(CurrentTwitterUser.Id) Then
                            tSetTweet.FavoredBy.Add(CurrentTwitterUser.Id)
                        End If
                    End If
                    ' If author data can't be read, the tweet keeps its previous author name and
                    ' picture path.
                    Try
                        tSetTweet.AuthorName = twTweet.User.ScreenName
                        tSetTweet.AuthorPicPath = twTweet.User.ProfileImageLocation
                    Catch ex As Exception
                    End Try
                End If
                ' Built every time the lookup ran, even when it failed, from whatever AuthorName
                ' the tweet holds at this point.
                tSetTweet.DetailPath = "http://twitter.com/" & tSetTweet.AuthorName & "/status/" & tSetTweet.ID.ToString

            End If

            ' Runs when the lookup is skipped or fails with a non-success result. If
            ' GetTweetDetail throws, the outer Catch makes this call instead.
            SetTweetPanelDetail(tSetTweet)

        Catch ex As Exception
            SetTweetPanelDetail(tSetTweet)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the panel chosen by tTweet.PanelIDX. Child controls are looked up by prefix plus
    ''' PanelIDX in "000" format, so PanelIDX 3 finds "txTText003". The panel's Tag holds the tweet
    ''' and the name label's Tag holds its IndexKey. An error stops filling partway, and later
    ''' controls keep their previous content.
    ''' </summary>
    Private Sub SetTweetPanelDetail(ByVal tTweet As twtTweet)

        Try
            Dim panTweet As Panel = TweetPanels(tTweet.PanelIDX)
            panTweet.Tag = tTweet

            ' IndexKey is zero-based, so key 0 shows "# 1".
            panTweet.Controls("lbTwtNO" & tTweet.PanelIDX.ToString("000")).Text = "# " & (tTweet.IndexKey + 1).ToString

            ' Splits on single spaces only, so two spaces in a row give an empty word.
            Dim strTweet() As String = tTweet.Text.Split(" "c)
            Dim tWCount As Integer

            Dim rTextBox As TransparentRichTextBox = panTweet.Controls("txTText" & tTweet.PanelIDX.ToString("000"))
            rTextBox.Text = tTweet.Text

            Dim i As Integer
            For i = 0 To strTweet.Length - 1
                ' Adding the separator back makes each piece's length include its space, so
                ' running sums give offsets into the text. Example: "hi #tag" gives "hi " at 0 to
                ' 3 and "#tag " at 3 to 8. Each word is stored trimmed, with those start and end
                ' offsets.
                strTweet(i) = strTweet(i) + " "
            Next

            tWCount = 0
            Dim tTWords As New List(Of twtTweetWord)
            For i = 0 To strTweet.Length - 1
                tTWords.Add(New twtTweetWord(strTweet(i).Trim, tWCount, tWCount + strTweet(i).Length))
                tWCount = tWCount + strTweet(i).Length
            Next
            ' The word list and its offsets stay on the text box through its Tag.
            rTextBox.Tag = tTWords

            ' Colors each word by its type. The selection length is the trimmed word's length, so
            ' the trailing space is not colored.
            For Each twtWord As twtTweetWord In tTWords
                Select Case twtWord.WordType
                    Case TWordTypes.tUserName
                        rTextBox.SelectionStart = twtWord.StartIDX
                        rTextBox.SelectionLength = twtWord.Word.Length
                        rTextBox.SelectionColor = Color.DarkCyan
                    Case TWordTypes.tHashTag
                        rTextBox.SelectionStart = twtWord.StartIDX
                        rTextBox.SelectionLength = twtWord.Word.Length
                        rTextBox.SelectionColor = Color.DarkOrange
                    Case Else
                        rTextBox.SelectionStart = twtWord.StartIDX
                        rTextBox.SelectionLength = twtWord.Word.Length
                        rTextBox.SelectionColor = Color.DarkSlateGray
                End Select

            Next
            ' Moves the caret to the end, which clears the last coloring selection.
            rTextBox.SelectionStart = rTextBox.Text.Length
            ' Processes pending window messages so the colored text is painted before the picture
            ' starts loading.
            Application.DoEvents()

            Dim PicBox As PictureBox
            Try
                ' The avatar PictureBox sits inside its own container panel, so the lookup goes
                ' two levels deep.
                PicBox = panTweet.Controls("panTUPic" & tTweet.PanelIDX.ToString("000")).Controls("picTUPic" & tTweet.PanelIDX.ToString("000"))
                ' PictureBox.Load fetches the image synchronously. An empty path, or a load that
                ' throws, falls back to the built-in avatar.
                If tTweet.AuthorPicPath.Length > 0 Then
                    PicBox.Load(tTweet.AuthorPicPath)
                    PicBox.Cursor = Cursors.Hand
                Else
                    PicBox.Cursor = Cursors.Default
                    PicBox.Image = My.Resources.TUserAvatar01
                End If
            Catch ex As Exception
                PicBox.Image = My.Resources.TUserAvatar01

            End Try

            ' Shows "@" and the handle, with the post date on a second line.
            panTweet.Controls("lbTUName" & tTweet.PanelIDX.ToString("000")).Text = "@" & tTweet.AuthorName & vbNewLine & tTweet.PostDate.ToString
            panTweet.Controls("lbTUName" & tTweet.PanelIDX.ToString("000")).Tag = tTweet.IndexKey

            PicBox = panTweet.Controls("picTRetweet" & tTweet.PanelIDX.ToString("000"))
            ' The retweet button has three states, checked in this order. If the user already
            ' retweeted it, it shows the done image and is disabled. If the tweet is the user's
            ' own, it shows the disabled image. Otherwise it is enabled.
            If tTweet.RetweetedBy.Contains(CurrentTwitterUser.Id) Then
                PicBox.Image = My.Resources.btnRT26_RTed
                PicBox.Enabled = False
            ElseIf tTweet.AuthorID = CurrentTwitterUser.Id Then
                PicBox.Image = My.Resources.btnRT26_Disabled
                PicBox.Enabled = False
            Else
                PicBox.Image = My.Resources.btnRT26
                PicBox.Enabled = True
            End If

            PicBox = panTweet.Controls("picFavorite" & tTweet.PanelIDX.ToString("000"))
            ' The favorite button is disabled once the current user's Id is in FavoredBy.
            If tTweet.FavoredBy.Contains(CurrentTwitterUser.Id) Then
                PicBox.Image = My.Resources.btnFav26_FAVed
                PicBox.Enabled = False
            Else
                PicBox.Image = My.Resources.btnFav26
                PicBox.Enabled = True
            End If

            ' When the count is 0 the label is cleared to its caption and hidden by the next line.
            If tTweet.RetweetCount > 0 Then
                panTweet.Controls("lbRTCount" & tTweet.PanelIDX.ToString("000")).Text = "Retweet Count: " & tTweet.RetweetCount.ToString
            Else
                panTweet.Controls("lbRTCount" & tTweet.PanelIDX.ToString("000")).Text = "Retweet Count: "
            End If
            panTweet.Controls("lbRTCount" & tTweet.PanelIDX.ToString("000")).Visible = tTweet.RetweetCount > 0

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds OAuthTokens from the user's access token and secret plus the application's consumer
    ''' key and secret, all taken from UserAuthInfo, then calls TwitterStatus.Show for the ID.
    ''' Exceptions propagate to SetTweetPanel, whose Catch draws the panel from stored data.
    ''' </summary>
    Private Function GetTweetDetail(ByVal decTweetID As Decimal) As TwitterResponse(Of TwitterStatus)

        Try
            Dim mySVCAuth As New OAuthTokens
            Dim appInfo As twtUserAuthInfo = UserAuthInfo
            mySVCAuth.AccessToken = appInfo.UserAccessToken.Token
            mySVCAuth.AccessTokenSecret = appInfo.UserAccessToken.TokenSecret
            mySVCAuth.ConsumerKey = appInfo.AppAccessKey
            mySVCAuth.ConsumerSecret = appInfo.AppAccessSecret
            ' Clears only this local reference; UserAuthInfo itself is untouched.
            appInfo = Nothing
            Dim tTweet As TwitterResponse(Of TwitterStatus) = TwitterStatus.Show(mySVCAuth, decTweetID)

            Return tTweet
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Writes to the search options only when the value actually changed, then reapplies the
    ''' tooltips in either case.
    ''' </summary>
    Private Sub chkShowTTips_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowTTips.CheckedChanged

        Try
            If CurrentSrchOptions.ShowToolTips <> chkShowTTips.Checked Then
                CurrentSrchOptions.ShowToolTips = chkShowTTips.Checked
            End If

            InitializeToolTips(CurrentSrchOptions.ShowToolTips)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' True sets help text on a fixed list of controls. False sets an empty string on the same
    ''' controls, which removes their tooltips. The picScroll tooltip set by LoadTweets is not
    ''' touched here.
    ''' </summary>
    Private Sub InitializeToolTips(ByVal bShow As Boolean)
        Try
            If bShow Then
                ToolTip1.SetToolTip(lbDragBar, "Move Application Window." & vbNewLine & vbNewLine & _
                                    "To move the application window - press the left mouse button and drag the window to a new location.")
                ToolTip1.SetToolTip(picAuthenticate, "Authenticate User." & vbNewLine & vbNewLine & _
                                    "Click here to logon and authenticate" & vbNewLine & _
                                    "on Twitter or to change the current Twitter user.")
                ToolTip1.SetToolTip(cmbSavedDefs, "Load Presets." & vbNewLine & vbNewLine & _
                                    "Select a saved preset options to load" & vbNewLine & _
                                    "from a drop-down list.")
                ToolTip1.SetToolTip(txHashTags, "Hashtag(s) / Keyword(s)" & vbNewLine & vbNewLine & _
                                    "Please enter search hashtags and/or keywords." & vbNewLine & _
                                    "This is a required field, search will not run if it is left blank.")
                ToolTip1.SetToolTip(chkLimitTo, "Limit Tweets." & vbNewLine & vbNewLine & _
                                    "Limit the number of tweets included in your results." & vbNewLine & _
                                    "Select last 12, 24 or 48 hours or the total number of tweets included in results." & vbNewLine & _
                                    "You can also filter the tweets by the author, use 'Tweet Author Wizard' (Button above right corner of the author list).")
                ToolTip1.SetToolTip(opt12h, "Limit Tweets." & vbNewLine & vbNewLine & _
                                    "Limit the number of tweets included in your results." & vbNewLine & _
                                    "Select last 12, 24 or 48 hours or the total number of tweets included in results." & vbNewLine & _
                                    "You can also filter the tweets by the author, use 'Tweet Author Wizard' (Button above right corner of the author list).")
                ToolTip1.SetToolTip(opt24h, "Limit Tweets." & vbNewLine & vbNewLine & _
                                    "Limit the number of tweets included in your results." & vbNewLine & _
                                    "Select last 12, 24 or 48 hours or the total number of tweets included in results." & vbNewLine & _
                                    "You can also filter the tweets by the author, use 'Tweet Author Wizard' (Button above right corner of the author list).")
                ToolTip1.SetToolTip(opt48h, "Limit Tweets." & vbNewLine & vbNewLine & _
                                    "Limit the number of tweets included in your results." & vbNewLine & _
                                    "Select last 12, 24 or 48 hours or the total number of tweets included in results." & vbNewLine & _
                                    "You can also filter the tweets by the author, use 'Tweet Author Wizard' (Button above right corner of the author list).")
                ToolTip1.SetToolTip(optRecentCount, "Limit Tweets." & vbNewLine & vbNewLine & _
                                    "Limit the number of tweets included in your results." & vbNewLine & _
                                    "Select last 12, 24 or 48 hours or the total number of tweets included in results." & vbNewLine & _
                                    "You can also filter the tweets by the author, use 'Tweet Author Wizard' (Button above right corner of the author list).")
                ToolTip1.SetToolTip(txRecentCount, "Limit Tweets." & vbNewLine & vbNewLine & _
                                    "Limit the number of tweets included in your results." & vbNewLine & _
                                    "Select last 12, 24 or 48 hours or the total number of tweets included in results." & vbNewLine & _
                                    "You can also filter the tweets by the author, use 'Tweet Author Wizard' (Button above right corner of the author list).")
                ToolTip1.SetToolTip(lbrecentCount, "Limit Tweets." & vbNewLine & vbNewLine & _
                                    "Limit the number of tweets included in your results." & vbNewLine & _
                                    "Select last 12, 24 or 48 hours or the total number of tweets included in results." & vbNewLine & _
                                    "You can also filter the tweets by the author, use 'Tweet Author Wizard' (Button above right corner of the author list).")
                ToolTip1.SetToolTip(chkFilterUsers, "Filter Tweets by Author." & vbNewLine & vbNewLine & _
                                    "Show tweets only from selected Twitter users." & vbNewLine & _
                                    "To edit the list or to import a Twitter List click on " & vbNewLine & _
                                    "the icon on the right to launch 'Tweet Author Wizard'.")
                ToolTip1.SetToolTip(picAddUsers, "Manage Users List." & vbNewLine & vbNewLine & _
                                    "Show 'Tweet Author Wizard' to edit the list" & vbNewLine & _
                                    "or to import users from your existing Twitter list(s).")
                ToolTip1.SetToolTip(lstUsers, "Select Users." & vbNewLine & vbNewLine & _
                                    "Mark a check box in the 'SHOW' column to include tweets from a user. " & vbNewLine & _
                                    "Use context menu (right button click) to Check/Uncheck All users.")
                ToolTip1.SetToolTip(picLoadTweets, "Load/Reload Tweets" & vbNewLine & vbNewLine & _
                                    "Load/reload available most recent tweets that meet your search criteria.")
                ToolTip1.SetToolTip(picClose, "Exit" & vbNewLine & vbNewLine & "Save current search definitions and settings and exit application")
                ToolTip1.SetToolTip(picMinimize, "Minimize " & vbNewLine & vbNewLine & "Minimize/Hide application window.")
                ToolTip1.SetToolTip(lbUserInfo, "Authenticate User." & vbNewLine & vbNewLine & _
                                    "Connect to Twitter to authenticate and/or connect to your Twitter user account.")
                ' With no saved users, the user combo invites the user to authenticate instead of
                ' offering a selection.
                If cmbTUsers.Items.Count > 0 Then
                    ToolTip1.SetToolTip(cmbTUsers, "Select User." & vbNewLine & vbNewLine & _
                                        "Select user account from the drop-down list.")
                Else
                    ToolTip1.SetToolTip(cmbTUsers, "Authenticate User." & vbNewLine & vbNewLine & _
                                        "Connect to Twitter to authenticate and/or connect to your Twitter user account.")
                End If
                ToolTip1.SetToolTip(lbLoadSavedOpt, "Load Saved Search Options." & vbNewLine & vbNewLine & _
                                    "Select from a drop-down list a saved search options preset to be used for tweet searching.")
                ' A second assignment to cmbSavedDefs replaces the text set earlier in this
                ' branch.
                ToolTip1.SetToolTip(cmbSavedDefs, "Load Saved Search Options." & vbNewLine & vbNewLine & _
                                    "Select from a drop-down list a saved search options preset to be used for tweet searching.")
                ToolTip1.SetToolTip(picManagePresets, "Manage Presets." & vbNewLine & vbNewLine & _
                                    "Show 'Search Presets/Application Options Manager' and create, edit or delete search presets.")
                ToolTip1.SetToolTip(picBuy, "Buy License Key." & vbNewLine & vbNewLine & _
                                    "Navigate to the Twitter hashTag Monitor's product page on Brightleaf Software website" & vbNewLine & _
                                    "and purchase the license activation key to unlock the application.")
                ToolTip1.SetToolTip(picRegister, "Register Application." & vbNewLine & vbNewLine & _
                                    "Register or review registration information. Use this wizard to generate registration information " & vbNewLine & _
                                    "or to apply the registration key provided by the software manufacturer.")
                ToolTip1.SetToolTip(picAbout, "About Twitter hashTag Monitor." & vbNewLine & vbNewLine & _
                                    "Show general information about you copy of Twitter hashTag Monitor")
                ToolTip1.SetToolTip(picHelp, "Help & Support." & vbNewLine & vbNewLine & _
                                    "Get help via Twitter, Email or load FAQ page in your browser.")
                ToolTip1.SetToolTip(chkAutoUpdate, "Auto-Load New Tweets." & vbNewLine & vbNewLine & _
                                    "Load new tweets into the grid below as soon as the become available.")
                ' The tweet area's tooltip shows the current query description rather than fixed
                ' help text.
                ToolTip1.SetToolTip(panTweets, CurrentSrchOptions.QueryInfo)

            Else
                ToolTip1.SetToolTip(lbDragBar, "")
                ToolTip1.SetToolTip(picAuthenticate, "")
                ToolTip1.SetToolTip(cmbSavedDefs, "")
                ToolTip1.SetToolTip(txHashTags, "")
                ToolTip1.SetToolTip(chkLimitTo, "")
                ToolTip1.SetToolTip(opt12h, "")
                ToolTip1.SetToolTip(opt24h, "")
                ToolTip1.SetToolTip(opt48h, "")
                ToolTip1.SetToolTip(optRecentCount, "")
                ToolTip1.SetToolTip(txRecentCount, "")
                ToolTip1.SetToolTip(lbrecentCount, "")
                ToolTip1.SetToolTip(chkFilterUsers, "")
                ToolTip1.SetToolTip(picAddUsers, "")
                ToolTip1.SetToolTip(lstUsers, "")
                ToolTip1.SetToolTip(picLoadTweets, "")
                ToolTip1.SetToolTip(picClose, "")
                ToolTip1.SetToolTip(picMinimize, "")
                ToolTip1.SetToolTip(picBuy, "")
                ToolTip1.SetToolTip(picRegister, "")
                ToolTip1.SetToolTip(picAbout, "")
                ToolTip1.SetToolTip(picHelp, "")
                ToolTip1.SetToolTip(lbUserInfo, "")
                ToolTip1.SetToolTip(cmbTUsers, "")
                ToolTip1.SetToolTip(cmbSavedDefs, "")
                ToolTip1.SetToolTip(lbLoadSavedOpt, "")
                ToolTip1.SetToolTip(picManagePresets, "")
                ToolTip1.SetToolTip(picBuy, "")
                ToolTip1.SetToolTip(picRegister, "")
                ToolTip1.SetToolTip(picAbout, "")
                ToolTip1.SetToolTip(picHelp, "")
                ToolTip1.SetToolTip(chkAutoUpdate, "")
                ToolTip1.SetToolTip(panTweets, "")

            End If
        Catch ex As Exception
        End Try

    End Sub

#Region " User List Subs - lstUsers / ctmnuULCheckAll "

    ''' <summary>
    ''' Rebuilds lstUsers from SearchUserList. bSynchUList stays True for the whole rebuild and is
    ''' cleared on both the normal and the error path. bCheck ends True if any user has ShowTweets
    ''' set. Without such a user, the author filter checkbox is disabled and unchecked.
    ''' </summary>
    Private Sub SynchUserList()

        Try
            bSynchUList = True
            Me.Cursor = Cursors.WaitCursor
            lstUsers.Items.Clear()
            Dim bCheck As Boolean = False
            For Each iUsr As UInt64 In SearchUserList.Keys
                bCheck = bCheck Or SearchUserList(iUsr).ShowTweets
                If Not lstUsers.Items.ContainsKey(iUsr) Then
                    Dim lstItm As New ListViewItem
                    ' The item's Name is the user ID as text; that is the key used by ContainsKey
                    ' and by the item lookup below.
                    lstItm.Name = iUsr.ToString
                    lstItm.SubItems.Add("@" & SearchUserList(iUsr).Handle)
                    lstItm.Checked = SearchUserList(iUsr).ShowTweets
                    lstUsers.Items.Add(lstItm)
                Else
                    lstUsers.Items(iUsr.ToString).Checked = SearchUserList(iUsr).ShowTweets
                End If

            Next
            chkFilterUsers.Enabled = bCheck
            If Not bCheck Then chkFilterUsers.Checked = False

            ' The flag is cleared before the header is updated; only the column text and width
            ' change after it.
            bSynchUList = False
            ' The header reports totals, for example "USER NAME   (8 Users - 3 Checked)". Column 1
            ' is then widened to fill the client width left by column 0.
            lstUsers.Columns(1).Text = "USER NAME   (" & lstUsers.Items.Count.ToString & " Users - " & lstUsers.CheckedItems.Count.ToString & " Checked)"
            lstUsers.Columns(1).Width = lstUsers.ClientRectangle.Width - lstUsers.Columns(0).Width
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            bSynchUList = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Sets ShowTweets on every user, then rebuilds the list so the check boxes and the filter
    ''' option match.
    ''' </summary>
    Private Sub ctmnuULCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuULCheckAll.Click

        Try
            For Each iUsr As UInt64 In SearchUserList.Keys
                SearchUserList(iUsr).ShowTweets = True
            Next
            Call SynchUserList()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears ShowTweets on every user. The rebuild then also disables and unchecks the author
    ''' filter, because no user is shown.
    ''' </summary>
    Private Sub ctmnuULUnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuULUnCheckAll.Click

        Try
            For Each iUsr As UInt64 In SearchUserList.Keys
                SearchUserList(iUsr).ShowTweets = False
            Next
            Call SynchUserList()

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Adding Twitter Users Subs - picAddUsers_ "

    ''' <summary>
    ''' Only the left button switches to the pressed image.
    ''' </summary>
    Private Sub picAddUsers_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAddUsers.MouseDown

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                picAddUsers.Image = My.Resources.btnTwtUser26_MClick
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Shows the hover image while the pointer is over the button.
    ''' </summary>
    Private Sub picAddUsers_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAddUsers.MouseEnter

        Try
            picAddUsers.Image = My.Resources.btnTwtUser26_MOver

        Catch ex As Exception
        End Try


    End Sub

#End Region


#End Region

#End Region

#End Region

End Class
