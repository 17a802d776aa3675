Option Explicit On
Option Strict On
Option Infer Off
Imports Twitterizer


''' <summary>
''' Holds one tweet's fields. They are filled either from a Twitterizer TwitterSearchResult or by
''' copying another twtTweet.
''' </summary>
Public Class twtTweet
    Private ulID As ULong
	Private iIDX, iPanIDX As Integer
    Private ulAuthID As ULong
    Private sAName As String
    Private dtDate As DateTime
    Private sTxt As String
    Private sAPicPath As String
    Private cFavoredBY As List(Of Decimal)
    Private cRTweetIDs As List(Of Decimal)
    Private iRTCount As Integer
    Private sDPath As String
    Property ID() As ULong
        Get
            If IsNothing(ulID) Then ulID = 0UL
            Return ulID
        End Get
        Set(ByVal value As ULong)
            ulID = value
        End Set
    End Property

    ''' <summary>
    ''' IndexKey and PanelIDX are plain stored integers that every constructor resets to 0.
    ''' </summary>
    Property IndexKey() As Integer
        Get
            Return iIDX
        End Get
        Set(ByVal value As Integer)
            iIDX = value
        End Set
    End Property

	Property PanelIDX() As Integer
		Get
			Return iPanIDX
		End Get
		Set(ByVal value As Integer)
			iPanIDX = value
		End Set
	End Property

    Property AuthorID() As ULong
        Get
            If IsNothing(ulAuthID) Then ulAuthID = 0UL
            Return ulAuthID
        End Get
        Set(ByVal value As ULong)
            ulAuthID = value
        End Set
    End Property

    Property AuthorName() As String
        Get
            If IsNothing(sAName) Then sAName = ""
            Return sAName
        End Get
        Set(ByVal value As String)
            sAName = value
        End Set
    End Property

    Property PostDate() As DateTime
        Get
            If IsNothing(dtDate) Then dtDate = New DateTime
            Return dtDate
        End Get
        Set(ByVal value As DateTime)
            dtDate = value
        End Set
    End Property

    Property Text() As String
        Get
            If IsNothing(sTxt) Then sTxt = ""
            Return sTxt
        End Get
        Set(ByVal value As String)
            ' Line breaks become spaces, then a single pass collapses double spaces. For example,
            ' "a", CR, LF, "b" becomes "a b", but four spaces in a row only shrink to two.
            ' Assigning Nothing throws.
            sTxt = value.Replace(vbLf, " ").Replace(vbCr, " ").Replace("  ", " ")
        End Set
    End Property

    Property AuthorPicPath() As String
        Get
            If IsNothing(sAPicPath) Then sAPicPath = ""
            Return sAPicPath
        End Get
        Set(ByVal value As String)
            sAPicPath = value
        End Set
    End Property

    ''' <summary>
    ''' The getter creates the list on first read, so callers can add to it directly. The setter
    ''' keeps the caller's list object itself, so both sides see later changes.
    ''' </summary>
    Property FavoredBy() As List(Of Decimal)
        Get
            If IsNothing(cFavoredBY) Then cFavoredBY = New List(Of Decimal)
            Return cFavoredBY
        End Get
        Set(ByVal Value As List(Of Decimal))
            cFavoredBY = Value
        End Set
    End Property

    Property RetweetedBy() As List(Of Decimal)
        Get
            If IsNothing(cRTweetIDs) Then cRTweetIDs = New List(Of Decimal)
            Return cRTweetIDs
        End Get
        Set(ByVal value As List(Of Decimal))
            cRTweetIDs = value
        End Set
    End Property

    Property RetweetCount() As Integer
        Get
            If IsNothing(iRTCount) Then iRTCount = 0
            Return iRTCount
        End Get
        Set(ByVal value As Integer)
            iRTCount = value
        End Set
    End Property

    Property DetailPath() As String
        Get
            If IsNothing(sDPath) Then sDPath = ""
            Return sDPath
        End Get
        Set(ByVal value As String)
            sDPath = value
        End Set
    End Property

    Public Sub New()
	    iIDX = 0
		iPanIDX = 0
	End Sub

    ''' <summary>
    ''' The assignments run in order inside one Try. If a step fails, such as an Id that does not
    ''' fit a ULong, the exception is swallowed and every later field keeps its default.
    ''' </summary>
    Public Sub New(ByVal tNTweet As TwitterSearchResult)
		iIDX = 0
		iPanIDX = 0
		Try
			Me.ID = Convert.ToUInt64(tNTweet.Id)
			Me.AuthorID = Convert.ToUInt64(tNTweet.FromUserId)
			Me.AuthorPicPath = tNTweet.ProfileImageLocation
			Me.AuthorName = tNTweet.FromUserScreenName
			Me.PostDate = tNTweet.CreatedDate
			Me.Text = tNTweet.Text
			Me.AuthorPicPath = tNTweet.ProfileImageLocation
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Copies only identity, author and text. IndexKey and PanelIDX restart at 0, and FavoredBy,
	''' RetweetedBy, RetweetCount and DetailPath keep their defaults.
	''' </summary>
	Public Sub New(ByVal tNTweet As twtTweet)
		iIDX = 0
		iPanIDX = 0
		Try
			Me.ID = tNTweet.ID
			Me.AuthorID = tNTweet.AuthorID
			Me.AuthorPicPath = tNTweet.AuthorPicPath
			Me.AuthorName = tNTweet.AuthorName
			Me.PostDate = tNTweet.PostDate
			Me.Text = tNTweet.Text
		Catch ex As Exception

		End Try
	End Sub

End Class
