Imports hashTag_Monitor

Public Class SearchOptionsTests

    Private Shared Function Options(ByVal sTags As String) As twtSearchOptions
        ' A count limit of 5 gives every test the same baseline.
        Return New twtSearchOptions With {.HashTags = sTags, .Limit = twtSearchOptions.LIMIT_COUNT, .RecentLimitCount = 5}
    End Function

    <Fact>
    Public Sub PresetHashFollowsOptionsButNotName()
        Dim oA As twtSearchOptions = Options("#vbnet")
        ' The copy constructor takes all options from oA. PresetIdHash ignores the name but
        ' includes PlaySounds.
        Dim oB As New twtSearchOptions(oA) With {.Name = "other name"}
        Assert.Equal(oA.PresetIdHash, oB.PresetIdHash)
        oB.PlaySounds = Not oB.PlaySounds
        Assert.NotEqual(oA.PresetIdHash, oB.PresetIdHash)
    End Sub

    <Fact>
    Public Sub SearchChangeHashIgnoresAppOptionsAndCountOutsideCountLimit()
        Dim oA As twtSearchOptions = Options("#vbnet")
        ' SearchChangeHash ignores the sound and tooltip settings. The recent count changes it
        ' only under LIMIT_COUNT, so under LIMIT_24H the counts 5 and 9 hash alike.
        Dim oB As New twtSearchOptions(oA) With {.PlaySounds = False, .ShowToolTips = False}
        Assert.Equal(oA.SearchChangeHash, oB.SearchChangeHash)
        oB.RecentLimitCount = 9
        Assert.NotEqual(oA.SearchChangeHash, oB.SearchChangeHash)
        oA.Limit = twtSearchOptions.LIMIT_24H
        oB.Limit = twtSearchOptions.LIMIT_24H
        Assert.Equal(oA.SearchChangeHash, oB.SearchChangeHash)
    End Sub

    <Fact>
    Public Sub QueryInfoListsLimitAndCheckedUsers()
        Dim oOpt As twtSearchOptions = Options("#vbnet")
        oOpt.FilterByUser = True
        oOpt.UserList.Add(1, New twtUser With {.ID = 1, .Handle = "alice_dev", .ShowTweets = True})
        oOpt.UserList.Add(2, New twtUser With {.ID = 2, .Handle = "bob_codes", .ShowTweets = False})
        ' QueryInfo lists the hashtags, the limit in upper case with its count, and only the users
        ' whose ShowTweets is set, each with an @ prefix.
        Dim sInfo As String = oOpt.QueryInfo
        Assert.Contains("Hash Tags: #vbnet", sInfo)
        Assert.Contains("Limit To: MOST RECENT 5 TWEETS", sInfo)
        Assert.Contains("@alice_dev", sInfo)
        Assert.DoesNotContain("@bob_codes", sInfo)
    End Sub

End Class
