Imports System.IO
Imports hashTag_Monitor
Imports Newtonsoft.Json.Linq

Public Class AuthorFilterTests
    ''' <summary>
    ''' Path of this test's own copy of the sample data; MembersAreReadPageByPageIntoTheCache edits
    ''' it before the wizard reads it.
    ''' </summary>
    Private ReadOnly sData As String
    Private ReadOnly frm As hTagMonitor

    Public Sub New()
        sData = NewData()
        frm = StartApp()
        SignIn(frm, "alice_dev")
    End Sub

    ''' <summary>Opens the wizard, hands it to aWork, and returns the main window's users after.</summary>
    Private Function InWizard(ByVal aWork As Action(Of addUserWizard)) As List(Of String)
        ' The answer is set up before the click that opens the wizard, so aWork acts on the wizard
        ' while it is open.
        Answer("addUserWizard", Sub(d) aWork(CType(d, addUserWizard)))
        Click(frm.picAddUsers)
        ' Each entry is the handle column plus "+" when checked or "-" when not (e.g.
        ' "@bob_codes+"), so one list compares both names and check state.
        Return UI(Function() frm.lstUsers.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & If(i.Checked, "+", "-")).ToList)
    End Function

    Private Shared Sub SelectList(ByVal wiz As addUserWizard)
        ' Picks the first of alice_dev's lists, which the first test expects to be "VB Friends"
        ' with 3 members.
        wiz.lstTUserLists.Items(0).Selected = True
    End Sub

    <Fact>
    Public Sub WizardImportsListAddsAndRemovesUsersAndSavesToMainList()
        ' bUnknownAddable starts True, so its assertion passes only if the wizard really disabled
        ' Add for the unknown name.
        Dim sLists As String = "", sInfo As String = "", bUnknownAddable As Boolean = True
        Dim cMain As List(Of String) = InWizard(Sub(wiz)
                                                    sLists = wiz.lstTUserLists.Items(0).Text & " " & wiz.lstTUserLists.Items(0).SubItems(1).Text
                                                    SelectList(wiz)
                                                    sInfo = wiz.lbListInfo.Text
                                                    wiz.cmdImportList.PerformClick()
                                                    ' Names are typed with a leading @ and a trailing
                                                    ' space; erin_ui still reaches the main list, and
                                                    ' dan_ops is still matched for removal.
                                                    wiz.txNewUser.Text = "@erin_ui "
                                                    wiz.cmdAddUser.PerformClick()
                                                    wiz.txNewUser.Text = "@dan_ops "
                                                    wiz.cmdRemUser.PerformClick()
                                                    wiz.txNewUser.Text = "@nobody_here "
                                                    bUnknownAddable = wiz.cmdAddUser.Enabled
                                                    wiz.cmdSaveAndExit.PerformClick()
                                                End Sub)
        Assert.Equal("VB Friends 3", sLists)
        Assert.Contains("@bob_codes", sInfo)
        Assert.EndsWith("Network Size: 435", sInfo)
        Assert.False(bUnknownAddable)
        ' Import gives bob, carol and dan; adding erin and removing dan leaves bob, carol and
        ' erin, all checked.
        Assert.Equal({"@bob_codes+", "@carol_qa+", "@erin_ui+"}, cMain.OrderBy(Function(s) s))
        ' Ordered by handle, the follower counts 80, 300 and 210 belong to bob_codes, carol_qa and
        ' erin_ui.
        Assert.Equal({80L, 300L, 210L}, UI(Function() frm.SearchUserList.Values.OrderBy(Function(u) u.Handle).Select(Function(u) u.NumberOfFollowers).ToArray))
        Assert.True(UI(Function() frm.chkFilterUsers.Enabled))

        ' Closing the wizard drops its changes.
        Assert.Equal(cMain, InWizard(Sub(wiz)
                                         ' Everything is removed and the wizard is closed without
                                         ' saving; getting the same list back shows that closing
                                         ' discards the edits.
                                         wiz.ctmnuULRemoveAll.PerformClick()
                                         Click(wiz.picClose)
                                     End Sub))
    End Sub

    <Fact>
    Public Sub LowRateLimitIsShownAndAddsNoEmptyUser()
        Dim sOpenMsg As String = "", sAddMsg As String = ""
        UI(Sub() frm.MyRateLimit180.CurrentRateLimit = 0)
        InWizard(Sub(wiz)
                     sOpenMsg = wiz.sbarExMsg.Text
                     Click(wiz.picClose)
                 End Sub)
        Assert.Equal("Twitter API Rate Limit (350/h) Reached (51).", sOpenMsg)

        UI(Sub() frm.MyRateLimit180.CurrentRateLimit = 180)
        Dim cMain As List(Of String) = InWizard(Sub(wiz)
                                                    wiz.txNewUser.Text = "@erin_ui "
                                                    ' The limit is lowered after the wizard has opened,
                                                    ' so the check made at Add refuses the user, and
                                                    ' saving then leaves the main list empty.
                                                    frm.MyRateLimit180.CurrentRateLimit = 10
                                                    wiz.cmdAddUser.PerformClick()
                                                    sAddMsg = wiz.sbarExMsg.Text
                                                    wiz.cmdSaveAndExit.PerformClick()
                                                End Sub)
        Assert.StartsWith("About to reach the Twitter Rate Limit", sAddMsg)
        Assert.Empty(cMain)
    End Sub

    <Fact>
    Public Sub CheckAndUncheckAllInWizardAndMainList()
        Dim cMain As List(Of String) = InWizard(Sub(wiz)
                                                    SelectList(wiz)
                                                    wiz.cmdImportList.PerformClick()
                                                    ' All three imported members are saved unchecked;
                                                    ' with no user checked, the filter box is expected
                                                    ' to be disabled.
                                                    wiz.ctmnuULUnCheckAll.PerformClick()
                                                    wiz.cmdSaveAndExit.PerformClick()
                                                End Sub)
        Assert.Equal({"@bob_codes-", "@carol_qa-", "@dan_ops-"}, cMain.OrderBy(Function(s) s))
        Assert.False(UI(Function() frm.chkFilterUsers.Enabled))
        UI(Sub() frm.ctmnuULCheckAll.PerformClick())
        ' Check-all on the main list must set ShowTweets on every search user as well as checking
        ' all three rows.
        Assert.True(UI(Function() frm.SearchUserList.Values.All(Function(u) u.ShowTweets) AndAlso frm.lstUsers.CheckedItems.Count = 3))
        UI(Sub() frm.ctmnuULUnCheckAll.PerformClick())
        Assert.Equal(0, UI(Function() frm.lstUsers.CheckedItems.Count))
    End Sub

    <Fact>
    Public Sub MembersAreReadPageByPageIntoTheCache()
        Dim oData As JObject = JObject.Parse(File.ReadAllText(sData))
        ' Adds 22 members (ids 201 to 222, 1 follower each) to the first list's 3, making 25. That
        ' is more than one page of 20, so two reads are needed: 20 from cursor -1 (taken as 0),
        ' then 5 from cursor 20. The network size rises from 435 to 457.
        For i As Integer = 1 To 22
            CType(oData("Users"), JArray).Add(New JObject(New JProperty("Id", 200 + i), New JProperty("ScreenName", "member" & i), New JProperty("Followers", 1)))
            CType(oData("Lists")(0)("Members"), JArray).Add(200 + i)
        Next
        File.WriteAllText(sData, oData.ToString)
        InWizard(Sub(wiz)
                     SelectList(wiz)
                     Click(wiz.picClose)
                 End Sub)
        Dim oCached As twtListMembers = UI(Function() frm.CachedUserLists.TwitterListCache(501D))
        Assert.Equal(25, oCached.Members.Count)
        Assert.Equal(-1L, oCached.NextCursor)
        Assert.Equal(457L, oCached.NetworkSize)
    End Sub

    <Fact>
    Public Sub FreshCacheIsUsedAndStaleCacheIsReadAgain()
        ' A cache entry for list 501 dated now. Each key is Members.Count + 900, taken before the
        ' add, so the three members get ids 900, 901 and 902.
        Dim oCached As New twtListMembers("VB Friends", 501D) With {.LastUpdateDate = Now}
        For Each sName As String In {"cached_one", "cached_two", "cached_three"}
            oCached.Members.Add(oCached.Members.Count + 900, New twtUser With {.ID = CULng(oCached.Members.Count + 900), .Handle = sName})
        Next
        UI(Sub() frm.CachedUserLists.TwitterListCache.Add(501D, oCached))
        Dim sInfo As String = ""
        InWizard(Sub(wiz)
                     SelectList(wiz)
                     sInfo = wiz.lbListInfo.Text
                     Click(wiz.picClose)
                 End Sub)
        Assert.Contains("@cached_one", sInfo)

        ' An entry eight days old counts as stale, so the wizard reads the list from the data
        ' again and the real members replace the cached ones.
        UI(Sub() oCached.LastUpdateDate = Now.AddDays(-8))
        InWizard(Sub(wiz)
                     SelectList(wiz)
                     sInfo = wiz.lbListInfo.Text
                     Click(wiz.picClose)
                 End Sub)
        Assert.DoesNotContain("@cached_one", sInfo)
        Assert.Contains("@bob_codes", sInfo)
    End Sub

End Class
