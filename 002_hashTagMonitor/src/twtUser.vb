Imports Twitterizer
Imports System

''' <summary>
''' Profile data for one user. The string getters turn Nothing into an empty string on first read,
''' so callers always get a non-null value.
''' </summary>
<Serializable>
Public Class twtUser

    Private ulID As ULong
    Private sHandle As String
    Private sPInfo As String
    Private sImgURL As String
    ''' <summary>
    ''' Controls whether this user's tweets are shown. Every constructor sets it to True before any
    ''' other field.
    ''' </summary>
    Private bSTweets As Boolean
    Private iFolowers As Long

    Public Property ID As ULong
        Get
            If IsNothing(ulID) Then ulID = 0
            Return ulID
        End Get
        Set(value As ULong)
            ulID = value
        End Set
    End Property
    Public Property Handle As String
        Get
            If IsNothing(sHandle) Then sHandle = ""
            Return sHandle
        End Get
        Set(value As String)
            sHandle = value
        End Set
    End Property
    Public Property ProfileInfo As String
        Get
            If IsNothing(sPInfo) Then sPInfo = ""
            Return sPInfo
        End Get
        Set(value As String)
            sPInfo = value
        End Set
    End Property
    Public Property ImageURL As String
        Get
            If IsNothing(sImgURL) Then sImgURL = ""
            Return sImgURL
        End Get
        Set(value As String)
            sImgURL = value
        End Set
    End Property
    Public Property ShowTweets As Boolean
        Get
            Return bSTweets
        End Get
        Set(value As Boolean)
            bSTweets = value
        End Set
    End Property
    Public Property NumberOfFollowers As Long
        Get
            Return iFolowers
        End Get
        Set(value As Long)
            iFolowers = value
        End Set
    End Property

    Public Sub New()
        bSTweets = True
    End Sub
    ''' <summary>
    ''' Fields are copied in order inside one Try. If any read or conversion throws, the fields set
    ''' before it keep their values, the later ones keep their defaults, and no error reaches the
    ''' caller.
    ''' </summary>
    Public Sub New(ByVal tNUser As Twitterizer.TwitterUser)
        bSTweets = True
        Try
            Me.ID = CULng(tNUser.Id)
            Me.Handle = tNUser.ScreenName
            Me.ProfileInfo = tNUser.Description
            Me.ImageURL = tNUser.ProfileImageLocation
            Me.ShowTweets = True
            Me.NumberOfFollowers = CLng(tNUser.NumberOfFollowers)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Copies every field of another instance, including its ShowTweets value. Passing Nothing
    ''' throws on the first read, which is swallowed, leaving ID 0, empty strings and ShowTweets
    ''' True.
    ''' </summary>
    Public Sub New(ByVal tNUser As twtUser)
        bSTweets = True
        Try
            Me.ID = tNUser.ID
            Me.Handle = tNUser.Handle
            Me.ProfileInfo = tNUser.ProfileInfo
            Me.ImageURL = tNUser.ImageURL
            Me.ShowTweets = tNUser.ShowTweets
            Me.NumberOfFollowers = tNUser.NumberOfFollowers
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the handle with "@" in front, so an instance with no handle prints just "@".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "@" & Me.Handle
    End Function

End Class
