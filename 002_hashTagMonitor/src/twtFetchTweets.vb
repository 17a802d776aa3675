Imports Twitterizer

''' <summary>
''' Provides the twitter feedback on number of results that should be searched for per call.
''' </summary>
Public Class twtFetchTweets

    'Before we check for a change in twitter's API limit
    'Provide this for folks to turn off the Limit.
    Public iTwitterSearchLimit As Integer = 1500

    'some constants for Fetch methods.. Just don;t stare at these too hard.
    Public Const SEARCH_BY_UNKNOWN As Integer = 0
    Public Const SEARCH_BY_COUNT As Integer = 1
    Public Const SEARCH_BY_DATE As Integer = 2
    Public Const SEARCH_BY_UPDATES As Integer = 3

    ''' <summary>
    ''' Delegate and Event that will fire when all of the searches for tweets have been completed.
    ''' </summary>
    ''' <param name="cResults"></param>
    Public Delegate Sub _SearchCompleted(ByVal cResults As Dictionary(Of Integer, twtTweet), ByVal sErrorCode As String, ByVal sExcMsg As String)
    ''' <summary>
    ''' Each Fetch method invokes this at its end, or from its catch block if anything failed, so
    ''' partial results still reach the caller.
    ''' </summary>
    Private SearchCompleted As _SearchCompleted

    ''' <summary>
    ''' Delegate that provides updates when retrieving tweets.
    ''' </summary>
    ''' <param name="bCancel"></param>
    Public Delegate Sub _SearchUpdate(ByVal bCancel As Boolean)
    ''' <summary>
    ''' Invoked only after follow-up pages in FetchByDate and FetchUpdates, with True when that
    ''' request failed. FetchByCount never calls it.
    ''' </summary>
    Private SearchUpdate As _SearchUpdate
    Public Delegate Sub _RateLimitUpdate(twtRL As Twitterizer.RateLimiting)
    ''' <summary>
    ''' Invoked after every search request, including the first, with that response's limits.
    ''' </summary>
    Private RateLimitUpdate As _RateLimitUpdate
    ''' <summary>
    ''' Initialize this instance and also set the Call backs for the different callback events.
    ''' </summary>
    Public Sub New(ByVal oTokens As OAuthTokens, _
                   ByRef oSrchOptions As twtSearchOptions, _
                   ByVal cbSearchCompleted As _SearchCompleted, _
                   ByVal cbSearchUpdate As _SearchUpdate, _
                   ByVal cbRateLimitUpdate As _RateLimitUpdate)
        Try
            oAccessTokens = oTokens
            sSearchString = oSrchOptions.HashTags
            ' -1 means no count was chosen; only Limit 4 sets a count.
            iGetCount = -1

            'check for any of the search options.
            If oSrchOptions.ExcludeReTweets Then
                sSearchString &= " +exclude:retweets"
                'If a value is set for IncludeReplies it messes with the search results, 
            Else
                'have seen it return only the tweets that begin with @ and not all of them.
                'leaving off to allow the program to handle inreply tweets separately 
            End If

            'Define a search option object.
            twSrchOpt = New Twitterizer.SearchOptions

            'Set a dictionary of the twtUsers.
            cOnlyFrom = New Dictionary(Of ULong, twtUser)

            'Add values for the search with the provided options from the app. 
            With twSrchOpt
                ' Each Fetch method sets its own page size before searching, so 10 is not what
                ' gets sent.
                .NumberPerPage = 10
                Select Case oSrchOptions.Limit
                    ' Dates are taken from local Now when the object is built, not when a fetch
                    ' runs.
                    Case twtSearchOptions.LIMIT_12H 'past 12 hours
                        .SinceDate = Now.AddHours(-12)

                    Case twtSearchOptions.LIMIT_24H 'past 24 hours
                        .SinceDate = Now().AddHours(-24)

                    Case twtSearchOptions.LIMIT_48H 'past 48 hours (Max age for very basic twitter - free accounts.)
                        .SinceDate = Now().AddHours(-48)

                    Case twtSearchOptions.LIMIT_COUNT 'by Count
                        iGetCount = oSrchOptions.RecentLimitCount

                    Case twtSearchOptions.LIMIT_SINCE 'since a tweet ID (last tweet read)
                        ' Only this case sets SinceId, and FetchUpdates keeps it on every request
                        ' it sends.
                        twSrchOpt.SinceId = oSrchOptions.SinceID
                End Select

                'Define the users whose tweets we want to include in this search criteria
                'as well as which tweets are to be included. 
                If oSrchOptions.UserList.Count > 0 Then
                    ' Only users flagged ShowTweets are kept. If none are flagged, cOnlyFrom stays
                    ' empty and the Fetch methods keep tweets from every author.
                    For Each u As ULong In oSrchOptions.UserList.Keys
                        'only add users IF they have been selected for searches. 
                        If oSrchOptions.UserList(u).ShowTweets Then
                            cOnlyFrom.Add(u, oSrchOptions.UserList(u))
                        End If
                    Next
                End If
            End With

            'Add the call back event delegates.
            SearchCompleted = cbSearchCompleted
            SearchUpdate = cbSearchUpdate
            RateLimitUpdate = cbRateLimitUpdate

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Perform the fetch based on count
    ''' </summary>
    Public Sub FetchByCount()

        'twtFetched: Create a new empty collection 
        Dim twtFetched As New Dictionary(Of Integer, twtTweet)
        'sErrCode: Initialized to an empty String
        Dim sErrCode As String = ""
        'sErrMsg: Initialized to an empty String.. Can you shout a member 
        Dim sErrMsg As String = ""

        'iRunningCount: Initialize the running count of the items
        Dim iRunningCount As Integer = 0

        'flag is initialized to false to indicate whether or not we found any matching tweets...
        Dim bFound As Boolean = False

        'twtIDList : List of decimal
        Dim twtIDList As New List(Of Decimal)

        'uMaxID: lowest tweet ID seen so far
        Dim uMaxID As ULong

        Try
            'bLimitReached: Flag to indicate when the search limits have been reached
            Dim bLimitReached As Boolean = False

            twSrchOpt.ResultType = Twitterizer.SearchOptionsResultType.Recent
            ' This replaces any SinceDate set by the constructor, so Limit 1 to 3 have no effect
            ' on this method.
            twSrchOpt.SinceDate = Now.AddDays(-60) 'trick this looks back 60 days to find ALL tweets.
            twSrchOpt.NumberPerPage = 100
            twSrchOpt.WithTwitterUserID = True 'Found this out a bit late in the day.. Been playing... 


            'Get the first hopefully batch of tweets
            Dim tweets As TwitterResponse(Of TwitterSearchResultCollection) = TwitterSearch.Search(oAccessTokens, sSearchString, twSrchOpt)
            'Call the Rate Limit update event to let the app know what is going on.
            RateLimitUpdate.Invoke(tweets.RateLimiting)

            'tweets.ResponseObject the same as Twittizer.Twitter.search() 
            'tweets.Result when certainly more reliable.. 
            While tweets.Result = RequestResult.Success AndAlso tweets.ResponseObject.Count > 0 And Not bLimitReached
                'Increment the running count by the number of tweets.responseObject.Count
                iRunningCount += tweets.ResponseObject.Count

                'iterate through the tweets.
                For Each ts As TwitterSearchResult In tweets.ResponseObject
                    'cast the ts.ID as a Long and only process the search if it has an ID greater than 0 OR
                    '     the ID is NOT found in the twtIDList list. 
                    If ts.Id > 0 AndAlso Not twtIDList.Contains(ts.Id) Then
                        'set bFound (found a matching tweet) to true. 
                        bFound = True

                        'IF flagged as True we will perform the following
                        If cOnlyFrom.Count > 0 Then
                            'process the list of twitter users and if the fromUserId is in the cOnlyFrom list.
                            If cOnlyFrom.Keys.Contains(CType(ts.FromUserId, ULong)) Then
                                ' Keys are the dictionary's own count, so they run 0, 1, 2 in the
                                ' order tweets arrive. Nothing is removed, so no key repeats.
                                twtFetched.Add(twtFetched.Count, New twtTweet(ts))
                            End If
                        Else
                            'otherwise always add the tweet. 
                            twtFetched.Add(twtFetched.Count, New twtTweet(ts))
                        End If
                    End If

                    'if the date list does not contain an index for the tweet ts.id
                    If Not twtIDList.Contains(ts.Id) Then twtIDList.Add(ts.Id)

                    'if the max ID is smaller than the current ID for the tweet prep for next group of tweets
                    If CType(ts.Id, ULong) < uMaxID OrElse uMaxID = 0 Then uMaxID = CType(ts.Id, ULong)
                    'set the bLimitReached flag to false or true. 
                    bLimitReached = CBool(iGetCount > 0 AndAlso twtFetched.Count >= iGetCount)

                    'exit the loop while we are still ahead.
                    If bLimitReached Then Exit For
                Next

                ' bFound is never reset between pages, so this ends paging only when no page read
                ' so far held a new tweet with a positive ID.
                bLimitReached = bLimitReached OrElse Not bFound

                bLimitReached = bLimitReached OrElse IsNothing(tweets.ResponseObject)
                ' When no count was chosen, iGetCount is -1 and the count test is left out, so
                ' paging goes on until a short page or the search limit.
                If Not bLimitReached Then
                    'bLimitReached will be set to true if we have been shortchanged on tweets that are returned to us. 
                    bLimitReached = bLimitReached OrElse _
                        tweets.ResponseObject.Count < twSrchOpt.NumberPerPage OrElse _
                          iRunningCount >= iTwitterSearchLimit OrElse _
                            tweets.ResponseObject.Count = 0 OrElse _
                              (iGetCount > 0 AndAlso twtFetched.Count >= iGetCount)
                End If

                'And provided that it wasn;t a miserable failure
                If Not bLimitReached Then
                    ' Paging goes backwards. MaxId is one below the lowest ID seen, so the next
                    ' page starts strictly older; if the lowest ID was 5000, MaxId becomes 4999.
                    twSrchOpt.MaxId = uMaxID - 1
                    ' Set before each follow-up request, so if Search throws, the catch reports
                    ' "0". A failure on the first request reports an empty code.
                    sErrCode = "0"
                    tweets = TwitterSearch.Search(oAccessTokens, sSearchString, twSrchOpt)
                    'Call the Rate Limit update event to let the app know what is going on.
                    RateLimitUpdate.Invoke(tweets.RateLimiting)
                End If
            End While

            'Set a known result code
            sErrCode = 0

            'we have hit the limit and should cancel. 
            If tweets.RateLimiting.Total > 0 AndAlso tweets.RateLimiting.Remaining = 0 Then
                ' The code is set before throwing so the catch hands "2319" to SearchCompleted
                ' along with this message and the tweets collected so far. Only the last response
                ' is checked, and a Total of 0 means it carried no limit data.
                sErrCode = 2319
                Throw New ApplicationException("Twitter API Rate Limit (180/15min) Reached (116).")
            End If

            'set the error code as a string (so that it can be concatenated for display.
            If Not tweets.Result = RequestResult.Success Then sErrCode = tweets.Result.ToString

            'Provide the error message of the search completion
            If Not IsNothing(tweets.ErrorMessage) AndAlso tweets.ErrorMessage.Length > 0 Then sErrMsg = tweets.ErrorMessage
            'invoke the search complete event by calling the Sub in the RSS Reader.vb
            SearchCompleted.Invoke(twtFetched, sErrCode, sErrMsg)
        Catch Exc As Exception
            ' Any exception ends the fetch, but the tweets already collected still reach the
            ' caller.
            SearchCompleted.Invoke(twtFetched, sErrCode, Exc.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Perform the fetch based on dates.
    ''' </summary>
    Public Sub FetchByDate()
        'twtFetched: Create a new empty collection 
        Dim twtFetched As New Dictionary(Of Integer, twtTweet)
        'sErrCode: Initialized to an empty String
        Dim sErrCode As String = ""
        'sErrMsg: Initialized to an empty String.. Can you shout a member 
        Dim sErrMsg As String = ""

        'iRunningCount: Initialize the running count of the items
        Dim iRunningCount As Integer = 0

        'flag is initialized to false to indicate whether or not we found any matching tweets...
        Dim bFound As Boolean = False

        'datSnc Initialized to the SinceDate value of the twtSearchOptions
        Dim datSnc As DateTime = twSrchOpt.SinceDate

        'twtIDList : List of decimal
        Dim twtIDList As New List(Of Decimal)

        Try
            'bLimitReached: Flag to indicate when the search limits have been reached
            Dim bLimitReached As Boolean = False
            ' Pages hold iGetCount tweets when it is 1 to 100, otherwise 100. A page shorter than
            ' that ends the loop below.
            If iGetCount > 0 And iGetCount <= 100 Then
                twSrchOpt.NumberPerPage = iGetCount
            Else
                twSrchOpt.NumberPerPage = 100
            End If
            twSrchOpt.WithTwitterUserID = True
            'Get the first hopefully batch of tweets
            Dim tweets As TwitterResponse(Of TwitterSearchResultCollection) = TwitterSearch.Search(oAccessTokens, sSearchString, twSrchOpt)
            'Call the Rate Limit update event to let the app know what is going on.
            RateLimitUpdate.Invoke(tweets.RateLimiting)

            'tweets.ResponseObject the same as Twittizer.Twitter.search() 
            'tweets.Result when certainly more reliable.. 
            While tweets.Result = RequestResult.Success AndAlso tweets.ResponseObject.Count > 0 And Not bLimitReached
                'Increment the running count by the number of tweets.responseObject.Count
                iRunningCount += tweets.ResponseObject.Count
                'iterate through the tweets.
                For Each ts As TwitterSearchResult In tweets.ResponseObject
                    'cast the ts.ID as a Long and only process the search if it has an ID greater than 0 OR
                    '     the ID is NOT found in the twtIDList list. 
                    If ts.Id > 0 AndAlso Not twtIDList.Contains(ts.Id) Then
                        'set bFound (found a matching tweet) to true. 
                        bFound = True
                        'IF flagged as True we will perform the following
                        If cOnlyFrom.Count > 0 Then

                            'process the list of twitter users and if the fromUserId is in the cOnlyFrom list.
                            If cOnlyFrom.Keys.Contains(CType(ts.FromUserId, ULong)) Then
                                'ensure that the tweet is newer than the datSnc time
                                If ts.CreatedDate.Ticks > datSnc.Ticks Then twtFetched.Add(twtFetched.Count, New twtTweet(ts))
                            End If
                        Else

                            'otherwise always add the tweet. 
                            If ts.CreatedDate.Ticks > datSnc.Ticks Then twtFetched.Add(twtFetched.Count, New twtTweet(ts))
                        End If
                    End If
                    'if the date list does not contain an index for the tweet ts.id
                    If Not twtIDList.Contains(ts.Id) Then twtIDList.Add(ts.Id)
                    'released from detailed call back (newest tweets return firsts in the recent searches.)
                    'the next page ends just below the oldest tweet seen so far
                    If twSrchOpt.MaxId = 0 OrElse ts.Id <= twSrchOpt.MaxId Then twSrchOpt.MaxId = ts.Id - 1
                    'set the bLimitReached flag to false or true. 
                    bLimitReached = iTwitterSearchLimit <= twtFetched.Count OrElse (iGetCount > 0 AndAlso twtFetched.Count >= iGetCount)

                    ' This method caps on iTwitterSearchLimit, and on iGetCount when a count was
                    ' chosen.
                    If bLimitReached Then
                        Exit For
                    End If
                Next
                'bLimitReached will be set to true if we have been shortchanged on tweets that are returned to us. 
                If bLimitReached OrElse tweets.ResponseObject.Count < twSrchOpt.NumberPerPage OrElse _
                iRunningCount >= iTwitterSearchLimit OrElse _
                Not (Not IsNothing(tweets.ResponseObject) AndAlso tweets.ResponseObject.Count <> 0 AndAlso twSrchOpt.PageNumber <> 15) Then

                    ' Paging stops on a short page, once iTwitterSearchLimit tweets have been
                    ' read, on an empty or missing page, or at PageNumber 15. PageNumber is not
                    ' changed in this method.
                    bLimitReached = True

                Else
                    'Provide a quick heartbeat update.. alive'ish..
                    sErrCode = "0"
                    ' The repeated request differs only in MaxId, which the loop moved below the
                    ' oldest tweet seen. Tweets are still filtered against datSnc, the date held
                    ' when the method began.
                    tweets = TwitterSearch.Search(oAccessTokens, sSearchString, twSrchOpt)
                    'Call the Rate Limit update event to let the app know what is going on.
                    RateLimitUpdate.Invoke(tweets.RateLimiting)

                    'And also provide an update that we will or will not be cancelling. 
                    SearchUpdate.Invoke(Not tweets.Result = RequestResult.Success)
                End If
            End While
            'Configure the search complete result
            sErrCode = 0
            If tweets.RateLimiting.Total > 0 AndAlso tweets.RateLimiting.Remaining = 0 Then
                sErrCode = 2319
                Throw New ApplicationException("Twitter API Rate Limit (180/15min) Reached (116).")
            End If
            ' A failed result replaces the code with the RequestResult name, which is why sErrCode
            ' is a String.
            If Not tweets.Result = RequestResult.Success Then sErrCode = tweets.Result.ToString
            'Provide the error message of the search completion
            If Not IsNothing(tweets.ErrorMessage) AndAlso tweets.ErrorMessage.Length > 0 Then sErrMsg = tweets.ErrorMessage
            'invoke the search complete event by calling the Sub in the RSS Reader.vb
            SearchCompleted.Invoke(twtFetched, sErrCode, sErrMsg)
        Catch Exc As Exception
            SearchCompleted.Invoke(twtFetched, sErrCode, Exc.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Perform the fetch based on Updates.
    ''' </summary>
    Public Sub FetchUpdates()
        'twtFetched: Create a new empty collection 
        Dim twtFetched As New Dictionary(Of Integer, twtTweet)
        'sErrCode: Initialized to an empty String
        Dim sErrCode As String = ""
        'sErrMsg: Initialized to an empty String.. Can you shout a member 
        Dim sErrMsg As String = ""

        'iRunningCount: Initialize the running count of the items
        Dim iRunningCount As Integer = 0

        'flag is initialized to false to indicate whether or not we found any matching tweets...
        Dim bFound As Boolean = False

        'uMaxID: lowest tweet ID seen so far
        Dim uMaxID As UInt64 = 0

        'twtIDList : List of decimal
        Dim twtIDList As New List(Of Decimal)

        Try
            'bLimitReached: Flag to indicate when the search limits have been reached
            Dim bLimitReached As Boolean = False


            twSrchOpt.NumberPerPage = 100
            twSrchOpt.WithTwitterUserID = True

            Dim tweets As TwitterResponse(Of TwitterSearchResultCollection) = TwitterSearch.Search(oAccessTokens, sSearchString, twSrchOpt)
            'Call the Rate Limit update event to let the app know what is going on.
            RateLimitUpdate.Invoke(tweets.RateLimiting)

            'tweets.ResponseObject the same as Twittizer.Twitter.search() 
            'tweets.Result when certainly more reliable.. 
            While tweets.Result = RequestResult.Success AndAlso tweets.ResponseObject.Count > 0 And Not bLimitReached
                'Increment the running count by the number of tweets.responseObject.Count
                iRunningCount += tweets.ResponseObject.Count

                'iterate through the tweets.
                For Each ts As TwitterSearchResult In tweets.ResponseObject
                    'cast the ts.ID as a Long and only process the search if it has an ID greater than 0 OR
                    '     the ID is NOT found in the twtIDList list. 
                    If ts.Id > 0 AndAlso Not twtIDList.Contains(ts.Id) Then
                        'set bFound (found a matching tweet) to true. 
                        bFound = True

                        'IF flagged as True we will perform the following
                        If cOnlyFrom.Count > 0 Then
                            'process the list of twitter users and if the fromUserId is in the cOnlyFrom list.
                            If cOnlyFrom.Keys.Contains(CType(ts.FromUserId, ULong)) Then
                                twtFetched.Add(twtFetched.Count, New twtTweet(ts))
                            End If
                        Else
                            'otherwise always add the tweet. 
                            twtFetched.Add(twtFetched.Count, New twtTweet(ts))
                        End If
                    End If

                    'if the date list does not contain an index for the tweet ts.id
                    If Not twtIDList.Contains(ts.Id) Then twtIDList.Add(ts.Id)

                    'if the current ID for the tweet is smaller than uMaxID prep for next group of tweets
                    If CType(ts.Id, ULong) < uMaxID OrElse uMaxID = 0 Then uMaxID = CType(ts.Id, ULong)
                    'set the bLimitReached flag to false or true. 
                    bLimitReached = iTwitterSearchLimit <= twtFetched.Count
                    'exit the loop while we are still ahead.
                    If bLimitReached Then Exit For
                Next
                'bLimitReached will be set to true if we have been shortchanged on tweets that are returned to us. 
                bLimitReached = bLimitReached OrElse IsNothing(tweets.ResponseObject)
                ' The count test holds only when a count was set; with iGetCount at -1 paging goes
                ' on until a short page or the search limit.
                If Not bLimitReached Then
                    bLimitReached = bLimitReached OrElse tweets.ResponseObject.Count < twSrchOpt.NumberPerPage OrElse _
                        iRunningCount >= iTwitterSearchLimit OrElse _
                          tweets.ResponseObject.Count = 0 OrElse _
                            (iGetCount > 0 AndAlso twtFetched.Count >= iGetCount)
                End If
                'And provided that it wasn;t a miserable failure
                If Not bLimitReached Then
                    ' Here uMaxID holds the lowest ID seen, and MaxId is set one below it, so the
                    ' next request starts strictly older, as in FetchByCount.
                    twSrchOpt.MaxId = uMaxID - 1
                    sErrCode = "0"
                    tweets = TwitterSearch.Search(oAccessTokens, sSearchString, twSrchOpt)
                    'Call the Rate Limit update event to let the app know what is going on.
                    RateLimitUpdate.Invoke(tweets.RateLimiting)
                    ' No further page is requested after a failed one, since the While test
                    ' requires a successful result.
                    SearchUpdate.Invoke(Not tweets.Result = RequestResult.Success)
                End If
            End While
            sErrCode = 0

            'Check for the twitter API limit of Non-Whitelisted users.
            'we have hit the limit and should cancel. 
            If tweets.RateLimiting.Total > 0 AndAlso tweets.RateLimiting.Remaining = 0 Then
                sErrCode = 2319
                Throw New ApplicationException("Twitter API Rate Limit (180/15min) Reached (116).")
            End If
            'set the error code as a string (so that it can be concatenated for display.
            If Not tweets.Result = RequestResult.Success Then sErrCode = tweets.Result.ToString

            'Provide the error message of the search completion
            sErrMsg = tweets.ErrorMessage
            'invoke the search complete event by calling the Sub in the RSS Reader.vb
            SearchCompleted.Invoke(twtFetched, sErrCode, sErrMsg)
        Catch Exc As Exception
            SearchCompleted.Invoke(twtFetched, sErrCode, Exc.Message)
        End Try

    End Sub
    Dim oAccessTokens As OAuthTokens
    Dim sSearchString As String
    Dim twSrchOpt As Twitterizer.SearchOptions
    Dim cOnlyFrom As Dictionary(Of ULong, twtUser)
    Dim iGetCount As Integer = -1
End Class
