Imports System.IO
Imports hashTag_Monitor
Imports Newtonsoft.Json.Linq

Public Class SearchTests
    ''' <summary>
    ''' Path of the sample data file that NewData prepares; Expected reads the tweets straight from
    ''' it.
    ''' </summary>
    Private ReadOnly sData As String
    Private ReadOnly frm As hTagMonitor

    Public Sub New()
        sData = NewData()
        frm = StartApp()
        SignIn(frm, "alice_dev")
        ' Limits and retweet exclusion are turned off so that a plain search returns every match.
        UI(Sub()
               frm.chkLimitTo.Checked = False
               frm.ckExclRTs.Checked = False
           End Sub)
    End Sub

    ''' <summary>The sample's tweets holding every word, newest first, as the service answers.</summary>
    Private Function Expected(ByVal sWords As String, Optional ByVal fKeep As Func(Of JObject, Boolean) = Nothing) As List(Of String)
        ' Words are split on single spaces and matched case-insensitively, fKeep adds a further
        ' filter, and the order follows the numeric Id.
        Return JObject.Parse(File.ReadAllText(sData))("Tweets").Cast(Of JObject).
            Where(Function(t) sWords.Split(" "c).All(Function(w) t("Text").ToString.ToLower.Contains(w.ToLower)) AndAlso (fKeep Is Nothing OrElse fKeep(t))).
            OrderByDescending(Function(t) CDec(t("Id"))).Select(Function(t) t("Text").ToString).ToList
    End Function

    <Fact>
    Public Sub SearchShowsMatchingTweetsNewestFirst()
        Search(frm, "#vbnet")
        Dim cMatches As List(Of String) = Expected("#vbnet")
        ' LoadedTweets keeps every match in order, while the panels show only as many leading
        ' tweets as there are panels.
        Assert.Equal(cMatches, UI(Function() frm.LoadedTweets.Values.Select(Function(t) t.Text).ToList))
        Assert.Equal(cMatches.Take(UI(Function() frm.TweetPanels.Count)).ToList, ShownTweets(frm))
        Assert.Equal(cMatches.Count & " Tweets Loaded", UI(Function() frm.sbarSpring.Text))
        ' The first panel's number label reads # 1.
        Assert.Equal("# 1", UI(Function() frm.TweetPanels(0).Controls("lbTwtNO000").Text))
    End Sub

    <Fact>
    Public Sub LimitsNarrowTheSearch()
        UI(Sub() frm.ckExclRTs.Checked = True)
        Search(frm, "#vbnet")
        ' Excluding retweets drops the tweets whose text starts with RT @.
        Assert.Equal(Expected("#vbnet", Function(t) Not t("Text").ToString.StartsWith("RT @")), UI(Function() frm.LoadedTweets.Values.Select(Function(t) t.Text).ToList))

        UI(Sub()
               frm.chkLimitTo.Checked = True
               frm.optRecentCount.Checked = True
               frm.txRecentCount.Text = "3"
           End Sub)
        ' With a count limit of 3, only three tweets are loaded.
        Search(frm, "#vbnet")
        Assert.Equal(3, UI(Function() frm.LoadedTweets.Count))

        UI(Sub() frm.opt12h.Checked = True)
        Search(frm, "#winforms")
        Dim dtSince As Date = Now.AddHours(-12)
        ' The 12-hour option keeps only tweets created after the cutoff.
        Assert.Equal(Expected("#winforms", Function(t) CDate(t("Created")) > dtSince), UI(Function() frm.LoadedTweets.Values.Select(Function(t) t.Text).ToList))
    End Sub

    <Fact>
    Public Sub AuthorFilterKeepsCheckedUsersOnly()
        UI(Sub()
               frm.SearchUserList = New Dictionary(Of ULong, twtUser) From {
                   {102UL, New twtUser With {.ID = 102, .Handle = "bob_codes", .ShowTweets = True}},
                   {103UL, New twtUser With {.ID = 103, .Handle = "carol_qa", .ShowTweets = False}}}
           End Sub)
        ' SynchUserList pushes the assigned user dictionary into the window. With the filter on,
        ' only tweets by users whose ShowTweets is set are kept.
        CallPrivate(frm, "SynchUserList")
        UI(Sub() frm.chkFilterUsers.Checked = True)
        Search(frm, "#vbnet")
        Assert.Equal(Expected("#vbnet", Function(t) CInt(t("UserId")) = 102), UI(Function() frm.LoadedTweets.Values.Select(Function(t) t.Text).ToList))
    End Sub

    <Fact>
    Public Sub NoMatchShowsQueryInfoAndBlankTagsDisableLoad()
        Search(frm, "#nomatchtag")
        ' A search with no result shows the query summary instead.
        Assert.True(UI(Function() frm.lbQueryInfo.Visible))
        Assert.Contains("Hash Tags: #nomatchtag", UI(Function() frm.lbQueryInfo.Text))
        UI(Sub() frm.txHashTags.Text = "  ")
        ' Hashtags of only spaces disable the load button, and an empty search shows no tweets.
        Assert.False(UI(Function() frm.picLoadTweets.Enabled))
        Search(frm, "")
        Assert.Empty(ShownTweets(frm))
    End Sub

    <Fact>
    Public Sub RescanOffersOnlyTheNewTweetAndLoadsItOnTop()
        Search(frm, "#vbnet")
        Dim iBefore As Integer = UI(Function() frm.LoadedTweets.Count)
        Dim oTokens As New Twitterizer.OAuthTokens With {.AccessToken = frm.UserAuthInfo.UserAccessToken.Token, .AccessTokenSecret = frm.UserAuthInfo.UserAccessToken.TokenSecret}
        ' A new tweet is posted with the window's own tokens, so the next scan has something to
        ' find.
        Assert.Equal(Twitterizer.RequestResult.Success, Twitterizer.TwitterStatus.Update(oTokens, "Fresh news on #vbnet", Nothing).Result)

        ' Scanning twice checks that the second scan still reports one new tweet rather than
        ' counting it again.
        For iScan As Integer = 1 To 2
            ' Backdating dtLastSearch makes the clock tick start a scan. The wait holds until
            ' iSearchType returns to 0 before the label is read.
            SetPrivate(frm, "dtLastSearch", Now.AddHours(-1))
            CallPrivate(frm, "tmrClock_Tick", Nothing, EventArgs.Empty)
            Assert.True(WaitFor(Function() CInt(GetPrivate(frm, "iSearchType")) = 0))
            Assert.Equal("There are 1 new Tweets, Click here to load them.", UI(Function() frm.lbNewTweetsInfo.Text))
        Next

        ' Clicking the notice loads the new tweet at the top and hides the notice.
        Click(frm.lbNewTweetsInfo)
        Assert.Equal(iBefore + 1, UI(Function() frm.LoadedTweets.Count))
        Assert.Equal("Fresh news on #vbnet", ShownTweets(frm)(0))
        Assert.False(UI(Function() frm.lbNewTweetsInfo.Visible))
    End Sub

    <Fact>
    Public Sub MoreTweetsThanOnePageAreReadPageByPage()
        Dim oTokens As New Twitterizer.OAuthTokens With {.AccessToken = frm.UserAuthInfo.UserAccessToken.Token, .AccessTokenSecret = frm.UserAuthInfo.UserAccessToken.TokenSecret}
        ' All 120 posted tweets must arrive, both on the search and on the later update scan,
        ' which must count 120 new ones.
        For i As Integer = 1 To 120
            Twitterizer.TwitterStatus.Update(oTokens, "Note " & i & " #bulk", Nothing)
        Next
        Search(frm, "#bulk")
        Assert.Equal(120, UI(Function() frm.LoadedTweets.Count))

        For i As Integer = 1 To 120
            Twitterizer.TwitterStatus.Update(oTokens, "Later note " & i & " #bulk", Nothing)
        Next
        SetPrivate(frm, "dtLastSearch", Now.AddHours(-1))
        CallPrivate(frm, "tmrClock_Tick", Nothing, EventArgs.Empty)
        Assert.True(WaitFor(Function() CInt(GetPrivate(frm, "iSearchType")) = 0))
        Assert.Equal("There are 120 new Tweets, Click here to load them.", UI(Function() frm.lbNewTweetsInfo.Text))
    End Sub

    <Fact>
    Public Sub FailedRequestHandsOnItsOwnResultAndMessage()
        Dim oOptions As New twtSearchOptions With {.HashTags = "#vbnet"}
        Dim cResults As New List(Of String)
        ' Empty OAuthTokens make every request fail. Each fetch method passes the error code and
        ' message to the first callback, and the other two callbacks do nothing.
        Dim oFetch As New twtFetchTweets(New Twitterizer.OAuthTokens, oOptions, Sub(c, sCode, sMsg) cResults.Add(sCode & ": " & sMsg), Sub(b) Return, Sub(r) Return)
        oFetch.FetchByCount()
        oFetch.FetchByDate()
        oFetch.FetchUpdates()
        Assert.Equal(Enumerable.Repeat("Unauthorized: Could not authenticate you.", 3), cResults)
    End Sub

    <Fact>
    Public Sub ScrollControlsMoveTheView()
        ' A lone # matches enough tweets to fill more than two pages of panels, which the scroll
        ' checks below rely on.
        Search(frm, "#")
        Dim iPanels As Integer = UI(Function() frm.TweetPanels.Count)
        Dim cMatches As List(Of String) = UI(Function() frm.LoadedTweets.Values.Select(Function(t) t.Text).ToList)
        Assert.True(cMatches.Count > 2 * iPanels)
        Dim fFirst As Func(Of String) = Function() ShownTweets(frm)(0)

        ' picSBottom moves the view one tweet forward, and picSTop returns it to the first tweet.
        Click(frm.picSBottom)
        Assert.Equal(cMatches(1), fFirst())
        Click(frm.picSTop)
        Assert.Equal(cMatches(0), fFirst())

        ' A click near the bottom of the track pages forward by the panel count and moves the
        ' thumb down.
        Raise(frm.panScroll, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, UI(Function() frm.panScroll.Height - 2), 0))
        Assert.Equal(cMatches(iPanels), fFirst())
        Assert.True(UI(Function() frm.picScroll.Top) > 0)

        ' A wheel delta of 120 scrolls back three tweets.
        Raise(frm.TweetPanels(0), "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 120))
        Assert.Equal(cMatches(iPanels - 3), fFirst())

        ' Dragging the thumb to the bottom of the track shows the last page.
        Raise(frm.picScroll, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' Moving past the end of the track clamps the thumb at its bottom, and releasing it shows
        ' the last full page.
        Raise(frm.picScroll, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, 5 + UI(Function() frm.panScroll.Height), 0))
        Assert.Equal(UI(Function() frm.panScroll.Height - frm.picScroll.Height), UI(Function() frm.picScroll.Top))
        Raise(frm.picScroll, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Equal(cMatches(cMatches.Count - iPanels), fFirst())
    End Sub

End Class
