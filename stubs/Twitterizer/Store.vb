' Stand-in for the Twitterizer library and the Twitter service behind it, which is gone.
' The service's work is done here on a local JSON file of users, tweets, lists, issued tokens and
' counted calls; the environment variable TWITTERIZER_DATA names that file.
Imports System.IO
Imports Newtonsoft.Json

Friend Class StoreUser
    Public Id As Long
    Public ScreenName As String = ""
    Public Name As String = ""
    Public Location As String = ""
    Public Description As String = ""
    Public Website As String = ""
    Public ProfileImage As String = ""
    Public Followers As Integer
    Public Friends As Integer
End Class

Friend Class StoreTweet
    Public Id As Long
    Public UserId As Long
    Public Text As String = ""
    ''' <summary>A tweet without a date is dated AgeMinutes before the first load, then kept.</summary>
    Public Created As Date?
    Public AgeMinutes As Integer
    Public InReplyToStatusId As Long
    Public RetweetedBy As New List(Of Long)
    Public FavoritedBy As New List(Of Long)
End Class

Friend Class StoreList
    Public Id As Long
    Public OwnerId As Long
    Public Name As String = ""
    Public Slug As String = ""
    Public Description As String = ""
    Public Members As New List(Of Long)
End Class

Friend Class StoreToken
    Public Token As String = ""
    Public Secret As String = ""
    ''' <summary>0 for a request token, the signed-in user for an access token.</summary>
    Public UserId As Long
End Class

Friend Class StoreCalls
    Public UserId As Long
    Public Kind As String = ""
    Public WindowStart As Date
    Public Count As Integer
End Class

''' <summary>A refusal of the service: the result code and message the response carries.</summary>
Friend Class ServiceRefusal
    Inherits Exception
    Public ReadOnly Result As RequestResult
    Public Sub New(ByVal eResult As RequestResult, ByVal sMessage As String)
        MyBase.New(sMessage)
        Result = eResult
    End Sub
End Class

Friend Class Store
    Public Const KIND_LISTS As String = "lists"
    Public Const KIND_READ As String = "read"
    Public Const KIND_POST As String = "post"

    Public Users As New List(Of StoreUser)
    Public Tweets As New List(Of StoreTweet)
    Public Lists As New List(Of StoreList)
    Public Tokens As New List(Of StoreToken)
    Public Calls As New List(Of StoreCalls)

    Private Shared ReadOnly oLock As New Object
    Private sFile As String = ""

    Friend Shared Function Load() As Store
        Dim sPath As String = Environment.GetEnvironmentVariable("TWITTERIZER_DATA")
        If String.IsNullOrEmpty(sPath) OrElse Not File.Exists(sPath) Then
            Throw New ServiceRefusal(RequestResult.Unknown, "Twitter data not found: set TWITTERIZER_DATA to the stand-in's data file")
        End If
        Dim oStore As Store = JsonConvert.DeserializeObject(Of Store)(File.ReadAllText(sPath))
        oStore.sFile = sPath
        For Each oTweet As StoreTweet In oStore.Tweets
            If Not oTweet.Created.HasValue Then oTweet.Created = Now.AddMinutes(-oTweet.AgeMinutes)
        Next
        Return oStore
    End Function

    Friend Sub Save()
        File.WriteAllText(sFile, JsonConvert.SerializeObject(Me, Formatting.Indented))
    End Sub

    Friend Shared Function WithStore(Of T)(ByVal fWork As Func(Of Store, T)) As T
        SyncLock oLock
            Dim oStore As Store = Load()
            Dim oResult As T = fWork(oStore)
            oStore.Save()
            Return oResult
        End SyncLock
    End Function

    ''' <summary>
    ''' Runs one call of the signed-in user: checks the access token, counts the call against its
    ''' kind's limit and turns a refusal into a failed response.
    ''' </summary>
    Friend Shared Function [Call](Of T)(ByVal oTokens As OAuthTokens, ByVal sKind As String, ByVal fWork As Func(Of Store, StoreUser, T)) As TwitterResponse(Of T)
        Dim oResp As New TwitterResponse(Of T)
        Try
            ' In the Twitterizer library a call is an HTTP request to the Twitter service; in this
            ' stub each call reads the whole data file, runs under one lock shared by the process
            ' and writes the file back, even for reads.
            oResp.ResponseObject = WithStore(Function(oStore As Store)
                                                 Dim oUser As StoreUser = oStore.UserForToken(oTokens)
                                                 oResp.RateLimiting = oStore.CountCall(oUser.Id, sKind)
                                                 Return fWork(oStore, oUser)
                                             End Function)
            oResp.Result = RequestResult.Success
        Catch ex As ServiceRefusal
            oResp.Result = ex.Result
            oResp.ErrorMessage = ex.Message
        Catch ex As Exception
            oResp.Result = RequestResult.Unknown
            oResp.ErrorMessage = ex.Message
        End Try
        Return oResp
    End Function

    Private Function UserForToken(ByVal oTokens As OAuthTokens) As StoreUser
        Dim oToken As StoreToken = Nothing
        If oTokens IsNot Nothing Then oToken = Tokens.Find(Function(t) t.UserId > 0 AndAlso t.Token = oTokens.AccessToken AndAlso t.Secret = oTokens.AccessTokenSecret)
        If oToken Is Nothing Then Throw New ServiceRefusal(RequestResult.Unauthorized, "Could not authenticate you.")
        Return UserById(oToken.UserId)
    End Function

    ''' <summary>
    ''' Lists allow 15 calls and other reads 180 in each 15-minute window; posts carry no limit data.
    ''' </summary>
    Private Function CountCall(ByVal dUserId As Long, ByVal sKind As String) As RateLimiting
        Dim oLimit As New RateLimiting
        If sKind = KIND_POST Then Return oLimit
        ' The library fills RateLimiting from the rate-limit headers of the service's response;
        ' this stub uses fixed totals and its own 15-minute count per user and kind, and returns
        ' an empty RateLimiting for posts.
        oLimit.Total = If(sKind = KIND_LISTS, 15, 180)
        Dim oCalls As StoreCalls = Calls.Find(Function(c) c.UserId = dUserId AndAlso c.Kind = sKind)
        If oCalls Is Nothing Then
            oCalls = New StoreCalls With {.UserId = dUserId, .Kind = sKind}
            Calls.Add(oCalls)
        End If
        If DateTime.UtcNow >= oCalls.WindowStart.AddMinutes(15) Then
            oCalls.WindowStart = DateTime.UtcNow
            oCalls.Count = 0
        End If
        oLimit.ResetDate = oCalls.WindowStart.AddMinutes(15)
        If oCalls.Count >= oLimit.Total Then
            Throw New ServiceRefusal(RequestResult.RateLimited, "Rate limit exceeded")
        End If
        oCalls.Count += 1
        oLimit.Remaining = oLimit.Total - oCalls.Count
        Return oLimit
    End Function

    Friend Function UserById(ByVal dId As Long) As StoreUser
        Dim oUser As StoreUser = Users.Find(Function(u) u.Id = dId)
        If oUser Is Nothing Then Throw New ServiceRefusal(RequestResult.NotFound, "Sorry, that user does not exist.")
        Return oUser
    End Function

    Friend Function UserByName(ByVal sName As String) As StoreUser
        Dim oUser As StoreUser = Users.Find(Function(u) String.Equals(u.ScreenName, If(sName, "").Trim.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
        If oUser Is Nothing Then Throw New ServiceRefusal(RequestResult.NotFound, "Sorry, that user does not exist.")
        Return oUser
    End Function

    Friend Function TweetById(ByVal dId As Long) As StoreTweet
        Dim oTweet As StoreTweet = Tweets.Find(Function(t) t.Id = dId)
        If oTweet Is Nothing Then Throw New ServiceRefusal(RequestResult.NotFound, "Sorry, that tweet does not exist.")
        Return oTweet
    End Function

    ''' <summary>A picture named by a relative path lies beside the data file.</summary>
    Friend Function PictureOf(ByVal oUser As StoreUser) As String
        If oUser.ProfileImage.Length = 0 OrElse Path.IsPathRooted(oUser.ProfileImage) Then Return oUser.ProfileImage
        Return Path.Combine(Path.GetDirectoryName(Path.GetFullPath(sFile)), oUser.ProfileImage)
    End Function

    Friend Function ToUser(ByVal oUser As StoreUser) As TwitterUser
        Return New TwitterUser With {
            .Id = oUser.Id, .ScreenName = oUser.ScreenName, .Name = oUser.Name, .Location = oUser.Location,
            .Description = oUser.Description, .Website = oUser.Website, .ProfileImageLocation = PictureOf(oUser),
            .NumberOfFollowers = oUser.Followers, .NumberOfFriends = oUser.Friends,
            .NumberOfStatuses = Tweets.FindAll(Function(t) t.UserId = oUser.Id).Count,
            .ListedCount = Lists.FindAll(Function(l) l.Members.Contains(oUser.Id)).Count}
    End Function

    Friend Function ToStatus(ByVal oTweet As StoreTweet, ByVal oReader As StoreUser) As TwitterStatus
        Return New TwitterStatus With {
            .Id = oTweet.Id, .Text = oTweet.Text, .CreatedDate = oTweet.Created.Value,
            .InReplyToStatusId = oTweet.InReplyToStatusId, .RetweetCount = oTweet.RetweetedBy.Count,
            .Retweeted = oTweet.RetweetedBy.Contains(oReader.Id), .IsFavorited = oTweet.FavoritedBy.Contains(oReader.Id),
            .User = ToUser(UserById(oTweet.UserId))}
    End Function

    Friend Function ToList(ByVal oList As StoreList) As TwitterList
        Return New TwitterList With {
            .Id = oList.Id, .Name = oList.Name, .Slug = oList.Slug, .Description = oList.Description,
            .NumberOfMembers = oList.Members.Count, .User = ToUser(UserById(oList.OwnerId))}
    End Function

End Class
