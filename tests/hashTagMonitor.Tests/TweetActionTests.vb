Imports System.IO
Imports hashTag_Monitor
Imports Newtonsoft.Json.Linq

''' <summary>
''' Each test runs on a fresh instance, so the constructor's new data file, app start, sign-in and
''' search are repeated before every test. UiHost turns off parallel test runs, so only one instance
''' drives the window at a time.
''' </summary>
Public Class TweetActionTests
    ''' <summary>
    ''' Path of the data file from NewData. Tests read it back as JSON with "Tweets" and "Users"
    ''' arrays to check what the app stored, and one test rewrites it.
    ''' </summary>
    Private ReadOnly sData As String
    Private ReadOnly frm As hTagMonitor

    ''' <summary>
    ''' The order matters: the data comes first, then the app, the sign-in, the cleared check boxes
    ''' and the search. PanelOf needs the search's panels to exist.
    ''' </summary>
    Public Sub New()
        sData = NewData()
        frm = StartApp()
        SignIn(frm, "alice_dev")
        ' Controls are only touched inside UI, which runs the work on the host's message-loop
        ' thread through Invoke and waits for it.
        UI(Sub()
               frm.chkLimitTo.Checked = False
               frm.ckExclRTs.Checked = False
           End Sub)
        Search(frm, "#vbnet")
    End Sub

    ''' <summary>The first shown panel whose tweet's author is (or is not) alice_dev.</summary>
    Private Function PanelOf(ByVal bOwn As Boolean) As Panel
        ' Panels are taken in the dictionary's order, and hidden ones are skipped. The Tag holds
        ' the panel's twtTweet, and the Boolean comparison with bOwn picks the author side. First
        ' throws when nothing matches, so the "#vbnet" search must show at least one tweet by
        ' alice_dev and one by someone else.
        Return UI(Function() frm.TweetPanels.Values.First(Function(p) p.Visible AndAlso (CType(p.Tag, twtTweet).AuthorName = "alice_dev") = bOwn))
    End Function

    Private Function Child(ByVal pnl As Panel, ByVal sName As String) As Control
        ' Matches by name prefix and returns the first child in Controls order whose name starts
        ' with sName.
        Return UI(Function() pnl.Controls.Cast(Of Control).First(Function(c) c.Name.StartsWith(sName)))
    End Function

    Private Function StoredTweet(ByVal dId As Decimal) As JObject
        ' Re-reads the whole file on each call, so it sees what the app wrote after the last
        ' click. Ids are compared as Decimal, and First throws if the id is absent.
        Return JObject.Parse(File.ReadAllText(sData))("Tweets").Cast(Of JObject).First(Function(t) CDec(t("Id")) = dId)
    End Function

    <Fact>
    Public Sub RetweetAndFavouriteAreRecordedAndRefusalsShown()
        ' The tweet is someone else's, because retweeting one's own tweet is refused.
        Dim pnl As Panel = PanelOf(False)
        Dim oTweet As twtTweet = UI(Function() CType(pnl.Tag, twtTweet))
        Click(Child(pnl, "picTRetweet"))
        Assert.Equal("ReTweet Posted to Twitter", UI(Function() frm.sbarExMsg.Text))
        ' The stored RetweetedBy array must now hold id 101.
        Assert.Contains(101, StoredTweet(oTweet.ID)("RetweetedBy").Select(Function(v) CInt(v)))
        ' The label must equal the stored array's length, whatever count the data started with.
        Dim iCount As Integer = StoredTweet(oTweet.ID)("RetweetedBy").Count
        Assert.Equal("Retweet Count: " & iCount, UI(Function() Child(pnl, "lbRTCount").Text))

        ' A second retweet of the same tweet is the duplicate case. The click below on alice_dev's
        ' own panel is the own-tweet case.
        Click(Child(pnl, "picTRetweet"))
        Assert.Equal("You have already retweeted this Tweet.", UI(Function() frm.sbarExMsg.Text))
        Click(Child(PanelOf(True), "picTRetweet"))
        Assert.Equal("You cannot retweet your own Tweet.", UI(Function() frm.sbarExMsg.Text))

        Click(Child(pnl, "picFavorite"))
        Assert.Equal("Tweet Favored", UI(Function() frm.sbarExMsg.Text))
        ' Once favoured, the picture is disabled, so it can't be favoured twice from the panel.
        Assert.False(UI(Function() Child(pnl, "picFavorite").Enabled))
        Assert.Contains(101, StoredTweet(oTweet.ID)("FavoritedBy").Select(Function(v) CInt(v)))
    End Sub

    <Fact>
    Public Sub RefreshShowsNewRetweetCountAndDetailOpensInBrowser()
        Dim pnl As Panel = PanelOf(False)
        Dim oTweet As twtTweet = UI(Function() CType(pnl.Tag, twtTweet))
        Dim oData As JObject = JObject.Parse(File.ReadAllText(sData))
        ' The ids are put straight into the file, bypassing the app, so only the refresh can make
        ' the label read 3.
        oData("Tweets").Cast(Of JObject).First(Function(t) CDec(t("Id")) = oTweet.ID)("RetweetedBy") = New JArray(102, 103, 104)
        File.WriteAllText(sData, oData.ToString)

        Click(Child(pnl, "picRtRefresh"))
        Assert.Equal("Retweet Count: 3", UI(Function() Child(pnl, "lbRTCount").Text))
        ' The address picTDetail hands to the browser.
        Assert.Equal("http://twitter.com/" & oTweet.AuthorName & "/status/" & oTweet.ID, UI(Function() CType(pnl.Tag, twtTweet).DetailPath))
    End Sub

    <Fact>
    Public Sub ReplyIsAddressedCountedAndPostedThenFound()
        Dim pnl As Panel = PanelOf(False)
        Dim oTweet As twtTweet = UI(Function() CType(pnl.Tag, twtTweet))
        ' These are filled inside the composer's handler. The asserts after Click read them, so
        ' they depend on that handler having finished by the time Click returns.
        Dim sOpened As String = "", sLeft As String = "", sRefused As String = ""
        Answer("CreateTweet", Sub(d)
                                  Dim ct As CreateTweet = CType(d, CreateTweet)
                                  sOpened = ct.txTwtText.Text
                                  sLeft = ct.lbCharsLeft.Text
                                  ' Appending 140 x's pushes the text over the limit whatever the
                                  ' prefill's length, so posting is refused and the composer stays
                                  ' open.
                                  ct.txTwtText.Text = ct.txTwtText.Text & New String("x"c, 140)
                                  ct.cmdTweet.PerformClick()
                                  sRefused = ct.sbarExMsg.Text
                                  ' The prefill is restored and the reply text added, so the
                                  ' second post goes through.
                                  ct.txTwtText.Text = sOpened & "great tip"
                                  ct.cmdTweet.PerformClick()
                              End Sub)
        Click(Child(pnl, "picTReply"))
        Assert.Equal("@" & oTweet.AuthorName & " #vbnet ", sOpened)
        ' If the author were bob_codes, the prefill "@bob_codes #vbnet " is 18 characters, giving
        ' "Characters Left: 122".
        Assert.Equal("Characters Left: " & (140 - sOpened.Length), sLeft)
        Assert.Equal("Status is over 140 characters.", sRefused)
        Assert.Equal("Tweet Posted to Twitter", UI(Function() frm.sbarExMsg.Text))

        ' The reply is taken as the last tweet in the file, so this relies on new tweets being
        ' appended at the end.
        Dim oPosted As JObject = JObject.Parse(File.ReadAllText(sData))("Tweets").Cast(Of JObject).Last
        Assert.Equal(oTweet.ID, CDec(oPosted("InReplyToStatusId")))
        Search(frm, "great tip")
        ' The first shown result of the new search must be the full reply text.
        Assert.Equal("@" & oTweet.AuthorName & " #vbnet great tip", ShownTweets(frm)(0))
    End Sub

    <Fact>
    Public Sub NewTweetAndTweetUsOpenTheComposerAsSet()
        Dim sNew As String = Nothing, sUs As String = Nothing
        Answer("CreateTweet", Sub(d)
                                  sNew = CType(d, CreateTweet).txTwtText.Text
                                  ' Closing the composer without posting shows the cancel message
                                  ' checked below.
                                  d.Close()
                              End Sub)
        UI(Sub() frm.cmdTweet.PerformClick())
        ' A new tweet is prefilled with the current search term and a space.
        Assert.Equal("#vbnet ", sNew)
        Assert.Equal("Tweet Canceled by User", UI(Function() frm.sbarExMsg.Text))
        ' Each Answer is used once and removed, so the second composer needs its own handler.
        Answer("CreateTweet", Sub(d)
                                  sUs = CType(d, CreateTweet).txTwtText.Text
                                  d.Close()
                              End Sub)
        UI(Sub() frm.mnuTweetUs.PerformClick())
        ' The menu's prefill is fixed text and does not carry the current search term.
        Assert.Equal("@CaldaRia #HTMonitor ", sUs)
    End Sub

    <Fact>
    Public Sub ComposerMenuWorksThroughTheClipboard()
        Dim cResults As New List(Of String)
        Answer("CreateTweet", Sub(d)
                                  Dim ct As CreateTweet = CType(d, CreateTweet)
                                  ct.txTwtText.Text = "one two three"
                                  ' Traced: Select(4, 3) selects "two", so copy puts "two" on the
                                  ' clipboard. Cut leaves "one  three" with two spaces. Pasting at
                                  ' 0 gives "two one  three". SelectWord with the caret at 1 picks
                                  ' "two". Delete leaves "one  three". SelectAll then selects all
                                  ' of it.
                                  ct.txTwtText.Select(4, 3)
                                  ct.mnuCtTwtTextCopy.PerformClick()
                                  cResults.Add(Clipboard.GetText)
                                  ct.mnuCtTwtTextCut.PerformClick()
                                  cResults.Add(ct.txTwtText.Text)
                                  ct.txTwtText.Select(0, 0)
                                  ct.mnuCtTwtTextPaste.PerformClick()
                                  cResults.Add(ct.txTwtText.Text)
                                  ct.txTwtText.Select(1, 0)
                                  ct.mnuCtTwtTextSelectWord.PerformClick()
                                  cResults.Add(ct.txTwtText.SelectedText)
                                  ct.mnuCtTwtTextDelete.PerformClick()
                                  cResults.Add(ct.txTwtText.Text)
                                  ct.mnuCtTwtTextSelectAll.PerformClick()
                                  cResults.Add(ct.txTwtText.SelectedText)
                                  d.Close()
                              End Sub)
        UI(Sub() frm.cmdTweet.PerformClick())
        Assert.Equal({"two", "one  three", "two one  three", "two", "one  three", "one  three"}, cResults)
    End Sub

    <Fact>
    Public Sub ProfileOpensFromNameAndPictureAndLeadsOn()
        Dim pnl As Panel = PanelOf(False)
        Dim sAuthor As String = UI(Function() CType(pnl.Tag, twtTweet).AuthorName)
        Dim sHandle As String = "", sTweets As String = "", sTo As String = ""
        ' The composer's Answer is registered inside this handler. Answers run through
        ' BeginInvoke, so the timer keeps ticking while the profile is open and can answer the
        ' composer it opens.
        Answer("userDetail", Sub(d)
                                 Dim ud As userDetail = CType(d, userDetail)
                                 sHandle = ud.lbTwtHandle.Text
                                 sTweets = ud.lbTweets.Text
                                 Answer("CreateTweet", Sub(c)
                                                           sTo = CType(c, CreateTweet).txTwtText.Text
                                                           c.Close()
                                                       End Sub)
                                 ud.cmdTweet.PerformClick()
                                 d.Close()
                             End Sub)
        ' The name label reacts to a mouse click, so OnMouseClick is raised instead of Click's
        ' OnClick.
        Raise(Child(pnl, "lbTUName"), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Assert.Equal("@" & sAuthor, sHandle)
        Dim oData As JObject = JObject.Parse(File.ReadAllText(sData))
        ' The author's numeric id is looked up by screen name to count that user's tweets.
        Dim dAuthor As Decimal = oData("Users").Cast(Of JObject).First(Function(u) CStr(u("ScreenName")) = sAuthor).Value(Of Decimal)("Id")
        ' The label uses the "#,###" format, so 1234 reads "1,234". A count of 0 gives an empty
        ' string.
        Assert.Equal(oData("Tweets").Cast(Of JObject).Count(Function(t) t.Value(Of Decimal)("UserId") = dAuthor).ToString("#,###"), sTweets)
        Assert.StartsWith("@" & sAuthor & " ", sTo)

        Dim bShown As Boolean = False
        Answer("userDetail", Sub(d)
                                 bShown = True
                                 d.Close()
                             End Sub)
        ' The profile must also open from the first control inside the picture panel.
        Raise(UI(Function() Child(pnl, "panTUPic").Controls(0)), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Assert.True(bShown)
    End Sub

    <Fact>
    Public Sub AtNameInTweetOpensThatProfile()
        Search(frm, "@bob_codes")
        ' Found by text, since the mention sits in the body, not in the author name.
        Dim pnl As Panel = UI(Function() frm.TweetPanels.Values.First(Function(p) p.Visible AndAlso CType(p.Tag, twtTweet).Text.Contains("@bob_codes")))
        Dim txText As TransparentRichTextBox = CType(Child(pnl, "txTText"), TransparentRichTextBox)
        ' Character 3 of "@bob_codes" lies inside the mention. The 1 and 2 pixel nudge below moves
        ' the click off the glyph's corner into the word.
        Dim pt As Point = UI(Function() txText.GetPositionFromCharIndex(txText.Text.IndexOf("@bob_codes") + 3))
        Dim sHandle As String = ""
        Answer("userDetail", Sub(d)
                                 sHandle = CType(d, userDetail).lbTwtHandle.Text
                                 d.Close()
                             End Sub)
        Raise(txText, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, pt.X + 1, pt.Y + 2, 0))
        Assert.Equal("@bob_codes", sHandle)
        ' A spot with no word under it reads as a plain word.
        Assert.Equal(twtTweetWord.WORD_WORD, New twtTweetWord().WordType)
    End Sub

    <Fact>
    Public Sub ShortLinksAreMadeAndFollowedBack()
        Dim sTyped As String = "", sTwoLinks As String = "", sMenu As String = "", sPasted As String = ""
        ' Turned on before the composer opens, so its typing starts out shortening links.
        UI(Sub() frm.CurrentSrchOptions.ShortenLinks = True)
        Answer("CreateTweet", Sub(d)
                                  Dim ct As CreateTweet = CType(d, CreateTweet)
                                  ' Setting text that ends in a space after a link shortens that
                                  ' link. The trailing space is kept.
                                  ct.txTwtText.Text = "see http://example.com/Typed?a=1&b=2 "
                                  sTyped = ct.txTwtText.Text
                                  ct.txTwtText.Text = "Read http://example.com/first-long-page and http://example.com/second-page and more words after them"
                                  sTwoLinks = ct.txTwtText.Text
                                  ' With automatic shortening off, the link is shortened only
                                  ' through the menu, with the caret at 6 inside it.
                                  ct.chkTShortenLinks.Checked = False
                                  ct.txTwtText.Text = "see http://example.com/menu"
                                  ct.txTwtText.Select(6, 0)
                                  ct.mnuCtTwtTextShortenLink.PerformClick()
                                  sMenu = ct.txTwtText.Text
                                  ' Pasting as a short link at 0 puts the new short link first,
                                  ' followed by a space.
                                  Clipboard.SetText("http://example.com/pasted")
                                  ct.txTwtText.Select(0, 0)
                                  ct.mnuCtTwtTextPasteShortLink.PerformClick()
                                  sPasted = ct.txTwtText.Text
                                  d.Close()
                              End Sub)
        UI(Sub() frm.cmdTweet.PerformClick())
        ' Each short link ends in five lower-case letters or digits.
        Assert.Matches("^see http://bit\.ly/[0-9a-z]{5} $", sTyped)
        Assert.Matches("^Read http://bit\.ly/[0-9a-z]{5} and http://bit\.ly/[0-9a-z]{5} and more words after them $", sTwoLinks)
        Assert.Matches("^see http://bit\.ly/[0-9a-z]{5}$", sMenu)
        Assert.Matches("^http://bit\.ly/[0-9a-z]{5} see http://bit\.ly/[0-9a-z]{5}$", sPasted)

        ' Splitting "see <link> " on spaces gives the link at index 1.
        Dim sShort As String = sTyped.Split(" "c)(1)
        Assert.Equal("http://example.com/Typed?a=1&b=2", twtTweetWord.GetLongURL(sShort))
        Assert.True(twtTweetWord.IsLink(sShort))
        ' Without a scheme, the same long address maps to the same short link already made.
        Assert.Equal(sShort, UI(Function() frm.getShort("example.com/Typed?a=1&b=2")))
        ' An https address keeps its scheme when followed back.
        Assert.Equal("https://example.com/secure", twtTweetWord.GetLongURL(UI(Function() frm.getShort("https://example.com/secure"))))
    End Sub

End Class
