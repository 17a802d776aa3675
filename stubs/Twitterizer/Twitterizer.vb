' Stand-in for the Twitterizer library: only the types and members the program calls, each doing
' its work on the local data of Store.vb.

Public Enum RequestResult
    Success
    BadRequest
    Unauthorized
    NotFound
    RateLimited
    Unknown
End Enum

Public Class OAuthTokens
    Public Property AccessToken As String = ""
    Public Property AccessTokenSecret As String = ""
    Public Property ConsumerKey As String = ""
    Public Property ConsumerSecret As String = ""
End Class

<Serializable()>
Public Class OAuthTokenResponse
    Public Property Token As String = ""
    Public Property TokenSecret As String = ""
    Public Property UserId As Decimal
    Public Property ScreenName As String = ""
    Public Property VerificationString As String = ""
End Class

''' <summary>A plain sign-in: the PIN is the screen name of a user in the data.</summary>
Public Class OAuthUtility

    ''' <summary>
    ''' The consumer key, secret and callback are ignored. The library sends them to Twitter to get
    ''' a request token, while here a random token pair is only recorded in the local data.
    ''' </summary>
    Public Shared Function GetRequestToken(ByVal sConsumerKey As String, ByVal sConsumerSecret As String, ByVal sCallback As String) As OAuthTokenResponse
        Return Store.WithStore(Function(oStore As Store)
                                   Dim oToken As New StoreToken With {.Token = Guid.NewGuid.ToString("N"), .Secret = Guid.NewGuid.ToString("N")}
                                   oStore.Tokens.Add(oToken)
                                   Return New OAuthTokenResponse With {.Token = oToken.Token, .TokenSecret = oToken.Secret}
                               End Function)
    End Function

    ''' <summary>
    ''' Points at a localhost address rather than Twitter's OAuth authorize page, which the
    ''' library's URI targets.
    ''' </summary>
    Public Shared Function BuildAuthorizationUri(ByVal sRequestToken As String) As Uri
        Return New Uri("http://localhost/oauth/authorize?oauth_token=" & Uri.EscapeDataString(sRequestToken))
    End Function

    ''' <summary>
    ''' The consumer key and secret are ignored, and no call goes to Twitter. The request token is
    ''' checked against, and spent from, the local data only.
    ''' </summary>
    Public Shared Function GetAccessToken(ByVal sConsumerKey As String, ByVal sConsumerSecret As String, ByVal sRequestToken As String, ByVal sPIN As String) As OAuthTokenResponse
        Try
            Return Store.WithStore(Function(oStore As Store)
                                       Dim oRequest As StoreToken = oStore.Tokens.Find(Function(t) t.UserId = 0 AndAlso t.Token = sRequestToken)
                                       If oRequest Is Nothing Then Throw New ApplicationException("Invalid or expired request token.")
                                       Dim oUser As StoreUser = oStore.UserByName(sPIN)
                                       oStore.Tokens.Remove(oRequest)
                                       Dim oAccess As New StoreToken With {.Token = oUser.Id.ToString & "-" & Guid.NewGuid.ToString("N"), .Secret = Guid.NewGuid.ToString("N"), .UserId = oUser.Id}
                                       oStore.Tokens.Add(oAccess)
                                       Return New OAuthTokenResponse With {.Token = oAccess.Token, .TokenSecret = oAccess.Secret, .UserId = oUser.Id, .ScreenName = oUser.ScreenName}
                                   End Function)
        Catch ex As ServiceRefusal
            Throw New ApplicationException("Invalid PIN: no Twitter user authorized this request.")
        End Try
    End Function

End Class

Public Class RateLimiting
    Public Property Total As Integer
    Public Property Remaining As Integer
    Public Property ResetDate As Date
End Class

Public Class TwitterResponse(Of T)
    Public Property Result As RequestResult = RequestResult.Unknown
    Public Property ResponseObject As T
    Public Property ErrorMessage As String = ""
    Public Property RateLimiting As New RateLimiting
End Class

Public Class TwitterUser
    Public Property Id As Decimal
    Public Property ScreenName As String = ""
    Public Property Name As String = ""
    Public Property Location As String = ""
    Public Property Description As String = ""
    Public Property Website As String = ""
    Public Property ProfileImageLocation As String = ""
    Public Property NumberOfStatuses As Integer
    Public Property NumberOfFriends As Integer
    Public Property NumberOfFollowers As Integer
    Public Property ListedCount As Integer

    Public Shared Function Show(ByVal oTokens As OAuthTokens, ByVal dUserId As Decimal) As TwitterResponse(Of TwitterUser)
        Return Store.Call(oTokens, Store.KIND_READ, Function(oStore As Store, oMe As StoreUser) oStore.ToUser(oStore.UserById(dUserId)))
    End Function

    Public Shared Function Show(ByVal oTokens As OAuthTokens, ByVal sScreenName As String) As TwitterResponse(Of TwitterUser)
        Return Store.Call(oTokens, Store.KIND_READ, Function(oStore As Store, oMe As StoreUser) oStore.ToUser(oStore.UserByName(sScreenName)))
    End Function
End Class

Public Class StatusUpdateOptions
    Public Property InReplyToStatusId As Decimal
End Class

Public Class TwitterStatus
    Public Property Id As Decimal
    Public Property Text As String = ""
    Public Property CreatedDate As Date
    Public Property InReplyToStatusId As Decimal
    Public Property RetweetCount As Integer
    Public Property Retweeted As Boolean
    Public Property IsFavorited As Boolean
    Public Property User As TwitterUser

    Public Shared Function Show(ByVal oTokens As OAuthTokens, ByVal dId As Decimal) As TwitterResponse(Of TwitterStatus)
        Return Store.Call(oTokens, Store.KIND_READ, Function(oStore As Store, oMe As StoreUser) oStore.ToStatus(oStore.TweetById(dId), oMe))
    End Function

    ''' <summary>Counts the retweet once per user; the user's own tweets can't be retweeted.</summary>
    Public Shared Function Retweet(ByVal oTokens As OAuthTokens, ByVal dId As Decimal) As TwitterResponse(Of TwitterStatus)
        Return Store.Call(oTokens, Store.KIND_POST,
                          Function(oStore As Store, oMe As StoreUser)
                              Dim oTweet As StoreTweet = oStore.TweetById(dId)
                              If oTweet.UserId = oMe.Id Then Throw New ServiceRefusal(RequestResult.BadRequest, "You cannot retweet your own Tweet.")
                              If oTweet.RetweetedBy.Contains(oMe.Id) Then Throw New ServiceRefusal(RequestResult.BadRequest, "You have already retweeted this Tweet.")
                              oTweet.RetweetedBy.Add(oMe.Id)
                              Return oStore.ToStatus(oTweet, oMe)
                          End Function)
    End Function

    Public Shared Function Update(ByVal oTokens As OAuthTokens, ByVal sText As String, ByVal oOptions As StatusUpdateOptions) As TwitterResponse(Of TwitterStatus)
        Return Store.Call(oTokens, Store.KIND_POST,
                          Function(oStore As Store, oMe As StoreUser)
                              If If(sText, "").Trim.Length = 0 Then Throw New ServiceRefusal(RequestResult.BadRequest, "Missing required parameter: status.")
                              If sText.Length > 140 Then Throw New ServiceRefusal(RequestResult.BadRequest, "Status is over 140 characters.")
                              Dim oTweet As New StoreTweet With {.UserId = oMe.Id, .Text = sText, .Created = Now, .Id = 1}
                              If oStore.Tweets.Count > 0 Then oTweet.Id = oStore.Tweets.Max(Function(t) t.Id) + 1
                              If oOptions IsNot Nothing Then oTweet.InReplyToStatusId = oOptions.InReplyToStatusId
                              oStore.Tweets.Add(oTweet)
                              Return oStore.ToStatus(oTweet, oMe)
                          End Function)
    End Function
End Class

Public Class TwitterFavorite
    Public Shared Function Create(ByVal oTokens As OAuthTokens, ByVal dId As Decimal) As TwitterResponse(Of TwitterStatus)
        Return Store.Call(oTokens, Store.KIND_POST,
                          Function(oStore As Store, oMe As StoreUser)
                              Dim oTweet As StoreTweet = oStore.TweetById(dId)
                              If oTweet.FavoritedBy.Contains(oMe.Id) Then Throw New ServiceRefusal(RequestResult.BadRequest, "You have already favorited this status.")
                              oTweet.FavoritedBy.Add(oMe.Id)
                              Return oStore.ToStatus(oTweet, oMe)
                          End Function)
    End Function
End Class

Public Class GetListMembersOptions
    ''' <summary>-1 asks for the first page.</summary>
    Public Property Cursor As Long = -1
    Public Property UseSSL As Boolean
End Class

Public Class TwitterListCollection
    Inherits List(Of TwitterList)
End Class

Public Class TwitterUserCollection
    Inherits List(Of TwitterUser)
    ''' <summary>0 on the last page.</summary>
    Public Property NextCursor As Long
End Class

Public Class TwitterList
    Public Const MEMBERS_PAGE_SIZE As Integer = 20

    Public Property Id As Decimal
    Public Property Name As String = ""
    Public Property Slug As String = ""
    Public Property Description As String = ""
    Public Property NumberOfMembers As Integer
    Public Property User As TwitterUser

    ''' <summary>The signed-in user's lists.</summary>
    Public Shared Function GetLists(ByVal oTokens As OAuthTokens, ByVal oOptions As Object) As TwitterResponse(Of TwitterListCollection)
        Return Store.Call(oTokens, Store.KIND_LISTS,
                          Function(oStore As Store, oMe As StoreUser)
                              Dim cLists As New TwitterListCollection
                              For Each oList As StoreList In oStore.Lists.FindAll(Function(l) l.OwnerId = oMe.Id)
                                  cLists.Add(oStore.ToList(oList))
                              Next
                              Return cLists
                          End Function)
    End Function

    ''' <summary>One page of members from the options' cursor (a position in the list).</summary>
    Public Shared Function GetMembers(ByVal oTokens As OAuthTokens, ByVal sOwner As String, ByVal sSlug As String, ByVal oOptions As GetListMembersOptions) As TwitterResponse(Of TwitterUserCollection)
        Return Store.Call(oTokens, Store.KIND_READ,
                          Function(oStore As Store, oMe As StoreUser)
                              Dim oOwner As StoreUser = oStore.UserByName(sOwner)
                              Dim oList As StoreList = oStore.Lists.Find(Function(l) l.OwnerId = oOwner.Id AndAlso String.Equals(l.Slug, sSlug, StringComparison.OrdinalIgnoreCase))
                              If oList Is Nothing Then Throw New ServiceRefusal(RequestResult.NotFound, "Sorry, that list does not exist.")
                              Dim iStart As Integer = CInt(Math.Max(0, oOptions.Cursor))
                              Dim cMembers As New TwitterUserCollection
                              For i As Integer = iStart To Math.Min(oList.Members.Count, iStart + MEMBERS_PAGE_SIZE) - 1
                                  cMembers.Add(oStore.ToUser(oStore.UserById(oList.Members(i))))
                              Next
                              If iStart + MEMBERS_PAGE_SIZE < oList.Members.Count Then cMembers.NextCursor = iStart + MEMBERS_PAGE_SIZE
                              Return cMembers
                          End Function)
    End Function
End Class

Public Enum SearchOptionsResultType
    Mixed
    Recent
    Popular
End Enum

Public Class SearchOptions
    Public Property NumberPerPage As Integer = 15
    Public Property PageNumber As Integer = 1
    Public Property SinceDate As Date
    Public Property SinceId As Decimal
    Public Property MaxId As Decimal
    Public Property ResultType As SearchOptionsResultType
    Public Property WithTwitterUserID As Boolean
End Class

Public Class TwitterSearchResult
    Public Property Id As Decimal
    Public Property FromUserId As Decimal
    Public Property FromUserScreenName As String = ""
    Public Property ProfileImageLocation As String = ""
    Public Property CreatedDate As Date
    Public Property Text As String = ""
End Class

Public Class TwitterSearchResultCollection
    Inherits List(Of TwitterSearchResult)
End Class

Public Class TwitterSearch
    ''' <summary>
    ''' Every word of the query must occur in the text, ignoring case; "exclude:retweets" (with or
    ''' without a leading +) leaves out retweets. A query with no other word is refused. Newest
    ''' first, one page of NumberPerPage.
    ''' </summary>
    Public Shared Function Search(ByVal oTokens As OAuthTokens, ByVal sQuery As String, ByVal oOptions As SearchOptions) As TwitterResponse(Of TwitterSearchResultCollection)
        ' PageNumber, ResultType and WithTwitterUserID are ignored here, and only the first
        ' NumberPerPage matches come back. The library passes these options on to Twitter's
        ' search.
        Return Store.Call(oTokens, Store.KIND_READ,
                          Function(oStore As Store, oMe As StoreUser)
                              Dim bNoRTs As Boolean = False
                              Dim cWords As New List(Of String)
                              For Each sWord As String In If(sQuery, "").Split(" "c)
                                  If sWord.TrimStart("+"c).ToLower = "exclude:retweets" Then
                                      bNoRTs = True
                                  ElseIf sWord.Length > 0 Then
                                      cWords.Add(sWord.ToLower)
                                  End If
                              Next
                              If cWords.Count = 0 Then Throw New ServiceRefusal(RequestResult.BadRequest, "Query parameters are missing.")
                              Dim cFound As List(Of StoreTweet) = oStore.Tweets.FindAll(
                                  Function(t) cWords.TrueForAll(Function(w) t.Text.ToLower.Contains(w)) AndAlso
                                      Not (bNoRTs AndAlso t.Text.StartsWith("RT @")) AndAlso
                                      (oOptions.SinceId <= 0 OrElse t.Id > oOptions.SinceId) AndAlso
                                      (oOptions.MaxId <= 0 OrElse t.Id <= oOptions.MaxId) AndAlso
                                      t.Created.Value > oOptions.SinceDate)
                              cFound.Sort(Function(a, b) b.Id.CompareTo(a.Id))
                              Dim cResults As New TwitterSearchResultCollection
                              For Each oTweet As StoreTweet In cFound.Take(Math.Max(1, oOptions.NumberPerPage))
                                  Dim oUser As StoreUser = oStore.UserById(oTweet.UserId)
                                  cResults.Add(New TwitterSearchResult With {
                                      .Id = oTweet.Id, .FromUserId = oUser.Id, .FromUserScreenName = oUser.ScreenName,
                                      .ProfileImageLocation = oStore.PictureOf(oUser), .CreatedDate = oTweet.Created.Value, .Text = oTweet.Text})
                              Next
                              Return cResults
                          End Function)
    End Function
End Class
