' Handles the form's custom window buttons and drag bar, and runs the tweet search cycle.
' Picture-box buttons swap among normal, hover and pressed images on MouseEnter, MouseLeave and
' MouseDown, and act on Click. The drag label moves the form by the mouse's screen offset and dims
' it while dragging. StartNewSearch resets the tweet stores and calls StartScan, which starts one
' twtFetchTweets worker thread at a time, guarded by bRunningSearch. The worker reports through
' the _Remote callbacks, which marshal to the UI thread, where the _Local methods merge results
' into LoadedTweets and NewTweets and update the rate-limit stats.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Imports Twitterizer


Partial Public Class hTagMonitor
    Inherits System.Windows.Forms.Form

#Region "Form Level Variables"

#End Region
#Region "Form Level Methods"
#Region "Form Subs"
    ''' <summary>
    ''' Fits as many 94-pixel tweet rows as panTweets' height allows and centres them vertically.
    ''' For a height of 500, 500 \ 94 gives 5 panels and 500 Mod 94 = 30 gives a top margin of 15,
    ''' so the panels sit at y = 15, 109, 203, 297 and 391. The positioning loop assumes the new
    ''' panels are at indexes 0 to count-1 of TweetPanels. Any error is swallowed.
    ''' </summary>
    Private Sub SetPanels()
        Dim intNumOf As Integer
        Dim intHMarg As Integer
        Dim intCnt As Integer
        Try
            ' Integer division drops the partial row. A panel shorter than 94 pixels gets no tweet
            ' panels.
            intNumOf = (panTweets.Height \ 94)
            intHMarg = ((panTweets.Height Mod 94) \ 2)
            For intCnt = 0 To intNumOf - 1
                CreateTweetPanel()
            Next

            ' Suspending layout lets all the panels be added before one layout pass runs.
            panTweets.SuspendLayout()
            For intCnt = 0 To intNumOf - 1
                TweetPanels(intCnt).Location = New Point(0, (intHMarg + (94 * intCnt)))
                panTweets.Controls.Add(TweetPanels(intCnt))
            Next
            panTweets.ResumeLayout()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Tweet Link Methods"
    ''' <summary>
    ''' Link text from a tweet is opened in the default browser only when it forms an absolute http
    ''' or https address.
    ''' </summary>
    Private Sub TweetLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        Try
            Dim linkUri As Uri = Nothing
            If Not Uri.TryCreate(e.LinkText, UriKind.Absolute, linkUri) Then
                Uri.TryCreate("http://" & e.LinkText, UriKind.Absolute, linkUri)
            End If
            ' Any other scheme, or text that still won't parse, is ignored, so only web links
            ' reach the shell.
            If linkUri IsNot Nothing AndAlso _
               (linkUri.Scheme = Uri.UriSchemeHttp OrElse linkUri.Scheme = Uri.UriSchemeHttps) Then
                System.Diagnostics.Process.Start(linkUri.AbsoluteUri)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "picClose Control Methods"
    ' picClose Control Event Methods
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        ' Each image button follows the same pattern: hover shows the _MOver image, a left press
        ' shows _MClick, and leaving restores the plain image.
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                picClose.Image = My.Resources.ExitSquare50_MClick
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseEnter
        Try
            picClose.Image = My.Resources.ExitSquare50_MOver
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseLeave
        Try
            picClose.Image = My.Resources.ExitSquare50
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.Click
        Try
            ' Closing the form runs its normal closing events.
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "picMinimize Control Methods"
    ' picMinimize Control Event Methods
    Private Sub picMinimize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                picMinimize.Image = My.Resources.MinimizeSquare50_MClick
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinimize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinimize.MouseEnter
        Try
            picMinimize.Image = My.Resources.MinimizeSquare50_MOver
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinimize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinimize.MouseLeave
        Try
            picMinimize.Image = My.Resources.MinimizeSquare50
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinimize.Click
        ' No Try block here, unlike the other handlers, so an error would not be swallowed.
        Me.WindowState = FormWindowState.Minimized
    End Sub

#End Region
#Region "picBuy Control Methods"
    ' picBuy Control Event Methods
    Private Sub picBuy_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBuy.MouseEnter
        Try
            picBuy.Image = My.Resources.BuyRound50_MOver
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picBuy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBuy.MouseLeave
        Try
            picBuy.Image = My.Resources.BuyRound50
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picBuy_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBuy.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                picBuy.Image = My.Resources.BuyRound50_MClick
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picBuy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBuy.Click
        Try
            ' Opens the product purchase page in the default browser.
            Process.Start("http://www.vendor-site.example/ProductPages/THMonitor.aspx")
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "picRegister Control Methods"
    ' picRegister Control Event Methods
    Private Sub picRegister_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRegister.MouseEnter
        Try
            ' iLicLevel 1 selects the unlocked image set and any other value selects the locked
            ' set. Enter, leave and press all use the same test, so the icon stays consistent with
            ' the license state.
            If iLicLevel = 1 Then
                picRegister.Image = My.Resources.UnlockRound50_MOver
            Else
                picRegister.Image = My.Resources.LockRound50_MOver
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picRegister_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRegister.MouseLeave
        Try
            If iLicLevel = 1 Then
                picRegister.Image = My.Resources.UnlockRound50
            Else
                picRegister.Image = My.Resources.LockRound50
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picRegister_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRegister.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If iLicLevel = 1 Then
                    picRegister.Image = My.Resources.UnlockRound50_MClick
                Else
                    picRegister.Image = My.Resources.LockRound50_MClick
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ActivateApp runs only if Register returns without throwing. Unlike most handlers here, a
    ''' failure is shown in the status bar instead of being ignored.
    ''' </summary>
    Private Sub picRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRegister.Click
        Try
            Register()
            ActivateApp()
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

#End Region
#Region "picAbout Control Methods"
    ' picAbout Control Event Methods
    Private Sub picAbout_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAbout.MouseEnter
        Try
            picAbout.Image = My.Resources.InfoRound50_MOver
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picAbout_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAbout.MouseLeave
        Try
            ' The plain image resource is named RoundInfo50, unlike the InfoRound50 hover and
            ' pressed names.
            picAbout.Image = My.Resources.RoundInfo50
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picAbout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAbout.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                picAbout.Image = My.Resources.InfoRound50_MClick
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAbout.Click
        Try
            fAbout.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "picHelp Control Methods"
    ' picHelp Control Event Methods
    Private Sub picHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelp.MouseEnter
        Try
            picHelp.Image = My.Resources.HelpRound50_MOver
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelp.MouseLeave
        Try
            picHelp.Image = My.Resources.HelpRound50
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picHelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHelp.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                picHelp.Image = My.Resources.HelpRound50_MClick
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles MouseClick instead of Click so the button and click position are available. The help
    ''' menu opens at the click point, in the picture box's own coordinates.
    ''' </summary>
    Private Sub picHelp_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHelp.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ctmnuHelp.Show(CType(sender, Control), e.Location)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "picAuthenticate Control Methods"
    ' picAuthenticate Control Event Methods
    Private Sub picAuthenticate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAuthenticate.MouseDown
        ' Dispatches on the sender's Name. The picAddUsers branch is empty, and any mouse button
        ' shows the pressed image.
        Try
            Dim pic As PictureBox = CType(sender, PictureBox)
            Dim picName As String = pic.Name
            Select Case picName
                Case picAuthenticate.Name
                    pic.Image = My.Resources.btnTwtUnlock30_MClick
                Case picAddUsers.Name
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picAuthenticate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAuthenticate.MouseLeave
        Try
            Dim pic As PictureBox = CType(sender, PictureBox)
            Dim picName As String = pic.Name
            Select Case picName
                Case picAuthenticate.Name
                    pic.Image = My.Resources.btnTwtUnlock30
                Case picAddUsers.Name
            End Select
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "lbDragBar Control Methods"
    Private Sub lbDragBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbDragBar.Click
    End Sub

    Private Sub lbDragBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbDragBar.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' MouseMove moves the form by the mouse's offset from this point.
                bDrag = True
                ' Screen coordinates are used because the label moves with the form, so its client
                ' coordinates would shift during the drag.
                pntMStart = lbDragBar.PointToScreen(New Point(e.X, e.Y))
                pntFStart = Me.Location
                ' The form drops to half opacity for the drag. MouseUp restores it.
                FadeOut(0.5F)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Example: press at screen (400,300) with the form at (100,50), then move to (450,320). The
    ''' offset is (50,20), so the form moves to (150,70).
    ''' </summary>
    Private Sub lbDragBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbDragBar.MouseMove
        Dim pntPos As Point
        Dim iXDif As Integer
        Dim iYDif As Integer

        Try
            If bDrag Then
                pntPos = lbDragBar.PointToScreen(New Point(e.X, e.Y))
                iXDif = pntPos.X - pntMStart.X
                Me.Left = pntFStart.X + iXDif
                iYDif = pntPos.Y - pntMStart.Y
                Me.Top = pntFStart.Y + iYDif
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The catch path also clears the flag and restores full opacity, so a failure can't leave the
    ''' form dim or still dragging.
    ''' </summary>
    Private Sub lbDragBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbDragBar.MouseUp
        Try
            bDrag = False
            FadeIn(1)
        Catch ex As Exception
            bDrag = False
            Me.Opacity = 1
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Sets the opacity at once, with no animation.
    ''' </summary>
    Private Sub FadeOut(ByVal sngOpacity As Single)
        Try
            Me.Opacity = sngOpacity
        Catch ex As Exception
            Me.Opacity = 1
        End Try
    End Sub
    ''' <summary>
    ''' Always sets full opacity. The argument has no effect.
    ''' </summary>
    Private Sub FadeIn(ByVal sngOpacity As Single)
        Try
            Me.Opacity = 1
        Catch ex As Exception
            Me.Opacity = 1
        End Try
    End Sub

#Region "Status Strip Methods"

    ''' <summary>
    ''' Clearing the message triggers TextChanged, which hides the panel.
    ''' </summary>
    Private Sub sbarExMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbarExMsg.Click
        Try
            sbarExMsg.Text = ""
        Catch ex As Exception

        End Try
    End Sub

    Private Sub sbarExMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbarExMsg.TextChanged
        Try
            ' The message panel is visible exactly when it holds text.
            sbarExMsg.Visible = sbarExMsg.Text.Length > 0
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub picTwtUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTwtUser.Click
        Try
            TwtAuthenticate()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the unpressed image that MouseDown set, then starts authentication. Any error from
    ''' TwtAuthenticate is swallowed.
    ''' </summary>
    Private Sub picAuthenticate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAuthenticate.Click
        Try
            Dim pic As PictureBox = CType(sender, PictureBox)
            Dim picName As String = pic.Name
            Select Case picName
                Case picAuthenticate.Name
                    pic.Image = My.Resources.btnTwtUnlock30
                    TwtAuthenticate()
                Case picAddUsers.Name
            End Select
        Catch ex As Exception

        End Try
    End Sub

    'Shortening Code Start 
    Public Function getShort(ByVal url As String) As String

        'Definition of the WebClient to use for Shortening 
        Dim web As New WebClient()
        'Adds the Http:// if it doesn't exist 
        If Not url.StartsWith("http://") AndAlso Not url.StartsWith("https://") Then
            url = "http://" + url
        End If
        'URL to send to BitLy Api 
        Dim URL_CREATION_URL As String = "http://api.bit.ly/shorten?version=2.0.1&longUrl=" + Uri.EscapeDataString(url) + "&login=YOUR_BITLY_LOGIN&apiKey=YOUR_BITLY_API_KEY"


        'Response of the bitly api 
        Dim st As String = web.DownloadString(URL_CREATION_URL)
        'search the response for OK response information 
        If st.IndexOf("""statusCode"": ""OK""") > 0 Then
            'search the reponse for http://bit.ly data 
            Dim i As Integer = st.IndexOf("http://bit.ly/")
            st = st.Substring(i, 19)
        End If

        ' After an OK match, st already holds only the cut link. This check therefore only finds
        ' error text in a response that wasn't cut.
        If st.IndexOf("""statusCode"": ""ERROR""") > 0 Then
            ' The caller gets only the word ERROR, not the service's error details.
            Throw New Exception("ERROR")
        End If
        'return result value 
        Return st

    End Function

    'Shortening Code Finish 

    Private Sub StartNewSearch()
        ' Resets everything for a fresh query and starts the first scan. If anything throws, the
        ' clock timer stays disabled and the message goes to the status bar.
        Dim intCnt As Integer

        Try
            ' The clock timer is off while state is rebuilt, and it is re-enabled only after
            ' StartScan returns.
            tmrClock.Enabled = False
            If iLicLevel = 1 Then
                NewTweets = New Dictionary(Of Integer, twtTweet)
                LoadedTweets = New Dictionary(Of Integer, twtTweet)
                For intCnt = 0 To TweetPanels.Count - 1
                    TweetPanels(intCnt).Visible = False
                Next
                ' NewTweets was just emptied, so the count is 0 and the banner and its icon are
                ' hidden.
                lbNewTweetsInfo.Text = "There are " & NewTweets.Count.ToString & " new Tweets, Click here to load them."
                lbNewTweetsInfo.Visible = (NewTweets.Count > 0)
                picAddNewTweets.Visible = (NewTweets.Count > 0)

                oThreadSrchOptions = SrchOptFromForm()
                CurrentSrchOptions = oThreadSrchOptions
                If chkFilterUsers.Checked = False Then
                    ' With the user filter unchecked, the search runs with an empty user list.
                    oThreadSrchOptions.UserList = New Dictionary(Of UInt64, twtUser)
                End If
                sSrchCompHash = oThreadSrchOptions.SearchChangeHash
                oThreadSrchOptions.CheckForMoreTweets = True
                ' Both stores are empty at this point, so StartScan replaces this type based on
                ' the options' Limit.
                StartScan(SRCH_BYCOUNT)
                tmrClock.Enabled = True
            Else
                Throw New ApplicationException("Invalid License Key (1967")
            End If
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Starts a worker thread that fetches tweets with the current options, unless a search is
    ''' already running. It sets the SinceID and SinceDate from stored tweets, so later scans ask
    ''' only for newer ones. Errors are rethrown to the caller.
    ''' </summary>
    Private Sub StartScan(ByVal iSrchType As Integer)
        Dim intRateLimit As Integer
        Dim oThreadFetchTweets As twtFetchTweets
        Dim twtSrchOpt As twtSearchOptions
        Dim twtOAuth As OAuthTokens

        Try
            If iLicLevel <> 1 Then
                Throw New ApplicationException("Invalid License Key (1321)")
            End If
            intRateLimit = RATE_LIMIT_180

            ' A thread that was never created or has finished can't still be searching, so a stale
            ' true flag is cleared here instead of blocking every later scan.
            If IsNothing(thTweetSearch) OrElse thTweetSearch.IsAlive = False Then
                bRunningSearch = False
            End If
            If bRunningSearch = False Then
                ' Needs at least one tweet panel. The waiting image is shown only while the first
                ' panel is hidden, meaning no tweets are on screen.
                If TweetPanels(0).Visible = False Then
                    panTweets.BackgroundImage = My.Resources.LoadingTweetsWait
                Else
                    panTweets.BackgroundImage = Nothing
                End If
                With oThreadSrchOptions
                    ' With tweets already held, only newer tweets are requested. The reference
                    ' tweet is key 0 of NewTweets if any are pending, otherwise key 0 of
                    ' LoadedTweets. SearchCompleted_Local fills key 0 with the first tweet of the
                    ' latest accepted result.
                    If LoadedTweets.Count > 0 Or NewTweets.Count > 0 Then
                        .Limit = TWT_SEARCH_LIM_ONLYNEW
                        If NewTweets.Count > 0 Then
                            .SinceDate = NewTweets.Item(0).PostDate
                            .SinceID = NewTweets.Item(0).ID
                            intRateLimit = RATE_LIMIT_15
                        Else
                            .SinceDate = LoadedTweets.Item(0).PostDate
                            .SinceID = LoadedTweets.Item(0).ID
                            intRateLimit = RATE_LIMIT_15
                        End If
                    Else
                        ' Only reached with both stores empty. A Limit outside the five listed
                        ' values keeps the type the caller passed.
                        Select Case .Limit
                            Case TWT_SEARCH_LIM_SINCEDATE, TWT_SEARCH_LIM_DEFAULT
                                iSrchType = SRCH_BYCOUNT
                            Case TWT_SEARCH_LIM_BOTH, TWT_SEARCH_LIM_TOTAL, TWT_SEARCH_LIM_ONLYNEW
                                iSrchType = SRCH_UPDATE
                        End Select
                        intRateLimit = RATE_LIMIT_180
                    End If
                End With

                ' The request is signed with the user's access token and the application's
                ' consumer key and secret.
                twtOAuth = New OAuthTokens
                With UserAuthInfo
                    twtOAuth.AccessToken = .UserAccessToken.Token
                    twtOAuth.AccessTokenSecret = .UserAccessToken.TokenSecret
                    twtOAuth.ConsumerKey = .AppAccessKey
                    twtOAuth.ConsumerSecret = .AppAccessSecret
                End With


                ' The worker gets its own twtSearchOptions built from the shared options, and
                ' SinceID is set on it explicitly.
                twtSrchOpt = New twtSearchOptions(oThreadSrchOptions)
                twtSrchOpt.SinceID = oThreadSrchOptions.SinceID

                ' All three callbacks are invoked from the worker thread. Each _Remote method
                ' marshals to the UI thread before touching the form.
                oThreadFetchTweets = New twtFetchTweets(twtOAuth, twtSrchOpt, AddressOf SearchCompleted_Remote, AddressOf SearchUpdate_Remote, AddressOf RateLimitUpdate_Remote)
                ' Note the pairing: SRCH_BYCOUNT starts FetchByDate, and SRCH_INIT starts
                ' FetchByCount.
                Select Case iSrchType
                    Case SRCH_BYCOUNT
                        thTweetSearch = New System.Threading.Thread(AddressOf oThreadFetchTweets.FetchByDate)
                    Case SRCH_INIT
                        thTweetSearch = New System.Threading.Thread(AddressOf oThreadFetchTweets.FetchByCount)
                    Case SRCH_UPDATE
                        thTweetSearch = New System.Threading.Thread(AddressOf oThreadFetchTweets.FetchUpdates)
                    Case Else
                        oThreadFetchTweets = Nothing
                        ' Throwing here happens before any flag changes, so bRunningSearch stays
                        ' false and a later scan can still start.
                        Throw New ApplicationException("Invalid Search Type (1746)")
                End Select

                thTweetSearch.Name = "tweetSearch"
                ' The flags are set before Start, so a fast worker's completion, which clears
                ' bRunningSearch, can't be overwritten by this line.
                bRunningSearch = True
                bStartSearch = False

                ' SearchCompleted_Local reads this value to decide whether to replace the stores
                ' or merge into them.
                iSearchType = iSrchType
                dtLastSearch = [Now]
                thTweetSearch.Start()
            End If

        Catch ex As Exception
            ' Rethrows so callers such as StartNewSearch can show the message.
            Throw ex
        End Try
    End Sub

    'This handles the call from the Twiiter Thread
    Public Sub SearchCompleted_Remote(ByVal oResults As Dictionary(Of Integer, twtTweet), ByVal sExCode As String, ByVal sExMsg As String)
        ' Runs on the worker thread. Invoke blocks until SearchCompleted_Local has run on the UI
        ' thread, so the tweet stores and controls are only changed there. Any error is swallowed.
        Dim oInvoker As twtFetchTweets._SearchCompleted

        Try
            If Me.InvokeRequired Then
                oInvoker = New twtFetchTweets._SearchCompleted(AddressOf SearchCompleted_Local)
                Me.Invoke(oInvoker, New Object() {oResults, sExCode, sExMsg})
            Else
                SearchCompleted_Local(oResults, sExCode, sExMsg)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies a finished search. A new search replaces both stores, and an update adds only unseen
    ''' tweets to the pending NewTweets. It then sets the empty or non-empty display and the rerun
    ''' interval.
    ''' </summary>
    Private Sub SearchCompleted_Local(ByVal oResult As Dictionary(Of Integer, twtTweet), ByVal sExCode As String, ByVal sExMsg As String)
        Dim oTweet As twtTweet
        Dim intCnt As Integer
        Dim oIDs As List(Of UInt64)
        Dim oTemp As Dictionary(Of Integer, twtTweet)
        Dim intCntH As Integer
        Dim intCntN As Integer
        Dim intCntO As Integer
        Dim intCntR As Integer
        Try
            ' Cleared first, whatever the outcome, so the next StartScan may run.
            bRunningSearch = False
            ' Only exception code "0" changes the stores. On other codes the existing tweets stay,
            ' but the display and interval below are still updated.
            If sExCode = "0" Then
                If iSearchType = SEARCH_NEW Then
                    LoadedTweets = New Dictionary(Of Integer, twtTweet)
                    NewTweets = New Dictionary(Of Integer, twtTweet)
                    For intCnt = 0 To oResult.Count - 1
                        ' Each result is wrapped in a new twtTweet and re-keyed 0 to n-1 in
                        ' arrival order.
                        oTweet = New twtTweet(oResult.Item(intCnt))
                        oTweet.IndexKey = LoadedTweets.Count
                        LoadedTweets.Add(oTweet.IndexKey, oTweet)
                    Next
                    LoadTweets(0)
                Else
                    ' Merge example: LoadedTweets IDs {10,11}, NewTweets {0:12}, result
                    ' {0:13,1:12,2:11}. Only 13 is unseen, so NewTweets becomes {0:13, 1:12}, with
                    ' fresh results ahead of older pending ones.
                    oIDs = New List(Of UInt64)
                    For Each intCntH In LoadedTweets.Keys
                        If oIDs.Contains(LoadedTweets(intCntH).ID) = False Then
                            oIDs.Add(LoadedTweets(intCntH).ID)
                        End If
                    Next
                    For Each intCntN In NewTweets.Keys
                        If oIDs.Contains(NewTweets(intCntN).ID) = False Then
                            oIDs.Add(NewTweets(intCntN).ID)
                        End If
                    Next
                    ' A result ID repeated within one result is kept each time, because oIDs holds
                    ' only the stored tweets' IDs.
                    oTemp = New Dictionary(Of Integer, twtTweet)
                    For intCntO = 0 To oResult.Count - 1
                        If Not oIDs.Contains(oResult(intCntO).ID) Then
                            oTemp.Add(oTemp.Count, oResult(intCntO))
                        End If
                    Next
                    ' Reads NewTweets by keys 0 to Count-1, which relies on those keys being
                    ' contiguous, as the re-keying here keeps them.
                    For intCntR = 0 To NewTweets.Count - 1
                        oTemp.Add(oTemp.Count, NewTweets(intCntR))
                    Next
                    NewTweets = oTemp
                    lbNewTweetsInfo.Text = "There are " & NewTweets.Count.ToString & " new Tweets, Click here to load them."
                    lbNewTweetsInfo.Visible = (NewTweets.Count > 0)
                    picAddNewTweets.Visible = (NewTweets.Count > 0)
                End If
            End If

            ' With nothing held, the no-tweets image and the query text are shown and the rerun
            ' interval is slowed. Otherwise the query text is hidden and the interval is fast.
            If LoadedTweets.Count + NewTweets.Count = 0 Then
                panTweets.BackgroundImage = My.Resources.NoTweetsRed
                If oThreadSrchOptions.ShowToolTips Then
                    ToolTip1.SetToolTip(panTweets, CurrentSrchOptions.QueryInfo)
                End If
                lbQueryInfo.Text = CurrentSrchOptions.QueryInfo
                lbQryInfoHeader.Visible = True
                lbQueryInfo.Visible = True
                iSearchReRunInterval = SEARCH_SLOW
            Else
                If oThreadSrchOptions.ShowToolTips Then
                    ToolTip1.SetToolTip(panTweets, CurrentSrchOptions.QueryInfo)
                End If
                lbQryInfoHeader.Visible = False
                lbQueryInfo.Text = ""
                lbQueryInfo.Visible = False
                iSearchReRunInterval = SEARCH_FAST
            End If
            ' Marks that no search result is pending interpretation.
            iSearchType = SEARCH_NONE
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same marshalling as SearchCompleted_Remote: the limits are applied on the UI thread, and
    ''' errors are swallowed.
    ''' </summary>
    Public Sub RateLimitUpdate_Remote(ByVal twtRateLimit As RateLimiting)
        Dim oInvoker As twtFetchTweets._RateLimitUpdate
        Try
            If Me.InvokeRequired Then
                oInvoker = New twtFetchTweets._RateLimitUpdate(AddressOf RateLimitUpdate_Local)
                Me.Invoke(oInvoker, New Object() {twtRateLimit})
            Else
                RateLimitUpdate_Local(twtRateLimit)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The limit's Total tells the two counters apart. A limit of any other total changes neither
    ''' counter, but the stats text is still rewritten.
    ''' </summary>
    Private Sub RateLimitUpdate_Local(ByVal twtRateLimit As RateLimiting)
        Try
            If twtRateLimit.Total = RATE_LIMIT_180 Then
                MyRateLimit180.SetLimits(twtRateLimit)
            Else
                If twtRateLimit.Total = RATE_LIMIT_15 Then
                    MyRateLimit15.SetLimits(twtRateLimit)
                End If
            End If

            ' Example text: "Stats: 12/15; 170/180", showing the current remaining count of each
            ' counter against its total.
            sbarStats.Text = "Stats: " & MyRateLimit15.CurrentRateLimit.ToString & "/15; " & _
                                         MyRateLimit180.CurrentRateLimit.ToString & "/180"
            ' Forces the strip to repaint now, so the new stats appear immediately.
            sbarStrip.Refresh()
        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
