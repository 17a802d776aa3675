Option Strict On
Option Explicit On
Option Infer Off

Imports CommonLibrary.modCommon
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.ComponentModel
Imports System.Text
Imports System.Linq

''' <summary>
''' Instances are saved whole by BinaryFormatter, which records the private fields below by name.
''' Renaming or retyping a field therefore stops existing files from loading. Every twtUser held in
''' cUsers is written along with the options and must be serializable too.
''' </summary>
<System.Serializable()> _
Public Class twtSearchOptions

#Region "Class Properties - General"

	''' <summary>
	''' These are the values iLimit can hold. QueryInfo writes a "Limit To" line for the 12, 24 and
	''' 48 hour modes and for the count mode, but writes none for LIMIT_NONE or LIMIT_SINCE.
	''' </summary>
	Public Const LIMIT_NONE As Integer = 0
	Public Const LIMIT_12H As Integer = 1
	Public Const LIMIT_24H As Integer = 2
	Public Const LIMIT_48H As Integer = 3
	Public Const LIMIT_COUNT As Integer = 4
	Public Const LIMIT_SINCE As Integer = 5

	'general options
	Private sName, sHTags As String
	Private iLimit As Integer = 0
	''' <summary>
	''' Tweet count for LIMIT_COUNT. The preset-ID hash and the search-change hash include it only
	''' while Limit is 4, so editing it under any other limit leaves both hashes unchanged.
	''' </summary>
	Private iLCount As Integer = 0
	Private dtSince As DateTime
	Private lngSinceID As Long
	Private bFltrUser As Boolean = False
	Private cUsers As Dictionary(Of ULong, twtUser)
	Private bIHTags As Boolean = True
	Private bShortLinks As Boolean = True
	Private bTTips As Boolean = True
	Private bSounds As Boolean = True
	Private bTAutoLoad As Boolean = False
	Private sIDHash As String
	Private bExclRTs As Boolean = True
	Private bCheck4more As Boolean = False


#End Region

	''' <summary>
	''' FileMode.Create empties or creates the file, so the seek to the end leaves the stream at
	''' position 0 and the file holds just this one object. Any failure, such as a bad path, denied
	''' access or an unserializable member, is swallowed and reported only as False.
	''' </summary>
	Public Shared Function SerializeSearchOptions(oSrchOpt As twtSearchOptions, sPath As String) As Boolean

		Try
			Dim bf As New BinaryFormatter
			Using fs As FileStream = File.Open(sPath, FileMode.Create)
				fs.Seek(0, SeekOrigin.End)
				bf.Serialize(fs, oSrchOpt)
			End Using
			Return True

		Catch ex As Exception
			Return False
		End Try

	End Function

	''' <summary>
	''' Never throws and never returns Nothing. An empty path, a missing file, unreadable data or
	''' data of another type all yield a fresh instance with default settings. A Nothing path ends
	''' up there as well, because sPath.Length throws and the catch returns the default.
	''' </summary>
	Shared Function DeSerializeSrchOpt(ByVal sPath As String) As twtSearchOptions

		'Check to see if the file exists.
		Try
			If sPath.Length = 0 OrElse Not File.Exists(sPath) Then
				Return New twtSearchOptions
			Else
				Dim bf As New BinaryFormatter
				Dim oReturn As twtSearchOptions
				Using fs As FileStream = File.OpenRead(sPath)
					oReturn = CType(bf.Deserialize(fs), twtSearchOptions)
				End Using
				Return oReturn
			End If

		Catch ex As Exception
			Return New twtSearchOptions
		End Try

	End Function

	''' <summary>
	''' Saves a whole set of presets, keyed by string, into one file. It empties the file first and
	''' reports True or False like SerializeSearchOptions.
	''' </summary>
	Shared Function SerializeDictionary(ByVal tList As Dictionary(Of String, twtSearchOptions), ByVal sPath As String) As Boolean
		Try
			Dim bf As New BinaryFormatter
			Using fs As FileStream = File.Open(sPath, FileMode.Create)
				fs.Seek(0, SeekOrigin.End)
				bf.Serialize(fs, tList)
			End Using
			Return True

		Catch ex As Exception
			Return False

		End Try
	End Function

	''' <summary>
	''' Every failure, including a Nothing path or a file holding another type, yields an empty
	''' dictionary instead of an exception.
	''' </summary>
	Shared Function DeSerializeDictionary(ByVal sPath As String) As Dictionary(Of String, twtSearchOptions)
		'Check to see if the file exists.
		Try
			If sPath.Length = 0 OrElse Not File.Exists(sPath) Then
				Return New Dictionary(Of String, twtSearchOptions)
			Else
				Dim bf As New BinaryFormatter
				Dim oReturn As Dictionary(Of String, twtSearchOptions)
				Using fs As FileStream = File.OpenRead(sPath)
					oReturn = CType(bf.Deserialize(fs), Dictionary(Of String, twtSearchOptions))
				End Using
				Return oReturn
			End If

		Catch ex As Exception
			Return New Dictionary(Of String, twtSearchOptions)
		End Try
	End Function

	Property Name() As String
		Get
			If IsNothing(sName) Then sName = ""
			Return sName
		End Get
		Set(ByVal value As String)
			sName = value
		End Set
	End Property

	Property HashTags() As String
		Get
			If IsNothing(sHTags) Then sHTags = ""
			Return sHTags
		End Get
		Set(ByVal value As String)
			sHTags = value
		End Set
	End Property

	Property Limit() As Integer
		Get
			Return iLimit
		End Get
		Set(ByVal value As Integer)
			' Only 1 to 5 are kept; anything else falls back to LIMIT_NONE. For example, 3 stays
			' LIMIT_48H, while 7 or -1 becomes 0.
			Select Case value
				Case 1 To 5
					iLimit = value
				Case Else
					iLimit = LIMIT_NONE
			End Select
		End Set
	End Property

	Property RecentLimitCount() As Integer
		Get
			Return iLCount
		End Get
		Set(ByVal value As Integer)
			iLCount = value
		End Set
	End Property

	'Possible expand on using a latest date limit
	Property SinceDate() As DateTime
		Get
			If IsNothing(dtSince) Then dtSince = New DateTime
			Return dtSince
		End Get
		Set(ByVal value As DateTime)
			dtSince = value
		End Set
	End Property

	'Property of the latest tweet id loaded
	Property SinceID() As Long
		Get
			If IsNothing(lngSinceID) Then lngSinceID = 0
			Return lngSinceID
		End Get
		Set(ByVal Value As Long)
			lngSinceID = Value
		End Set
	End Property

	'True for filtering tweets by author
	Property FilterByUser() As Boolean
		Get
			Return bFltrUser
		End Get
		Set(ByVal value As Boolean)
			bFltrUser = value
		End Set
	End Property

	'List of twtUser's for filtering tweets based on UserID
	Property UserList() As Dictionary(Of ULong, twtUser)
		Get
			If IsNothing(cUsers) Then cUsers = New Dictionary(Of ULong, twtUser)
			Return cUsers
		End Get
		Set(ByVal value As Dictionary(Of ULong, twtUser))
			' Rebuilds the dictionary from new twtUser objects keyed by each user's own ID, not by
			' the incoming keys. Later adds or removals in the caller's dictionary do not affect
			' this one. A Nothing value throws, and two users with the same ID make Add throw.
			cUsers = New Dictionary(Of ULong, twtUser)
			For Each tsr As twtUser In value.Values
				cUsers.Add(tsr.ID, New twtUser(tsr))
			Next
		End Set
	End Property

	Property IncludeHashTags() As Boolean
		Get
			Return bIHTags
		End Get
		Set(ByVal value As Boolean)
			bIHTags = value
		End Set
	End Property

	Property ShortenLinks() As Boolean
		Get
			Return bShortLinks
		End Get
		Set(ByVal value As Boolean)
			bShortLinks = value
		End Set
	End Property

	Property ShowToolTips() As Boolean
		Get
			Return bTTips
		End Get
		Set(ByVal value As Boolean)
			bTTips = value
		End Set
	End Property

	Property PlaySounds() As Boolean
		Get
			Return bSounds
		End Get
		Set(ByVal value As Boolean)
			bSounds = value
		End Set
	End Property

	Property AutoLoadTweets() As Boolean
		Get
			Return bTAutoLoad
		End Get
		Set(ByVal value As Boolean)
			bTAutoLoad = value
		End Set
	End Property

	Public Sub New()

	End Sub

	Public Sub New(ByVal sNName As String)
		Name = sNName
	End Sub

	''' <summary>
	''' Goes through the public setters, so Limit is validated again. SinceDate, SinceID and
	''' CheckForMoreTweets are not copied and keep their defaults. An exception part-way through is
	''' swallowed and leaves the rest at defaults, so a duplicate user ID stops the copy at that
	''' user.
	''' </summary>
	Public Sub New(ByVal oNSrchOpt As twtSearchOptions)
		Try
			With oNSrchOpt
				Me.AutoLoadTweets = .AutoLoadTweets
				Me.FilterByUser = .FilterByUser
				Me.HashTags = .HashTags
				Me.ExcludeReTweets = .ExcludeReTweets
				Me.IncludeHashTags = .IncludeHashTags
				Me.Limit = .Limit
				Me.Name = .Name
				Me.PlaySounds = .PlaySounds
				Me.RecentLimitCount = .RecentLimitCount
				Me.ShortenLinks = .ShortenLinks
				Me.ShowToolTips = .ShowToolTips
				For Each tsr As twtUser In .UserList.Values
					Me.UserList.Add(tsr.ID, New twtUser(tsr))
				Next
			End With
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Joins the search settings with no separators. For example, HashTags "#vb", ExcludeReTweets
	''' True, Limit 4, count 20, FilterByUser False and no users give "#vbTrue420False". Unlike the
	''' other two bases, it always includes the count and every user. An exception yields "".
	''' </summary>
	Private Function sHashBase() As String
		Try
			Dim sB As New Text.StringBuilder(Me.HashTags)
			With sB
				.Append(Me.ExcludeReTweets.ToString)
				.Append(Me.Limit.ToString)
				.Append(Me.RecentLimitCount.ToString)
				.Append(Me.FilterByUser.ToString)
				For Each tnU As twtUser In UserList.Values
					.Append(tnU.ToString)
					.Append(tnU.ShowTweets.ToString)
				Next
			End With

			Return sB.ToString

		Catch ex As Exception
			Return ""
		End Try
	End Function

	''' <summary>
	''' Passes sHashBase through HashString, so the result changes when any included setting changes
	''' or when users are listed in a different order.
	''' </summary>
	Public ReadOnly Property Hash() As String
		Get
			Return HashString(sHashBase)
		End Get
	End Property

	''' <summary>
	''' Identity string for a preset, built from every option except Name, SinceDate, SinceID and
	''' CheckForMoreTweets. Users contribute Handle plus ShowTweets. Because the count is added only
	''' for Limit 4, Limit 2 gives the same string with count 50 as with count 100.
	''' </summary>
	Private Function sIDHashBase() As String
		Try
			Dim sb As New StringBuilder(Me.AutoLoadTweets.ToString)
			sb.Append(Me.FilterByUser.ToString)
			sb.Append(Me.HashTags)
			'----we don't want hash to change when user is not limiting tweets by last count----
			sb.Append(Me.ExcludeReTweets)
			sb.Append(Me.IncludeHashTags.ToString)
			sb.Append(Me.Limit.ToString)
			sb.Append(Me.PlaySounds.ToString)
			sb.Append(Me.ExcludeReTweets)
			If Me.Limit = 4 Then sb.Append(Me.RecentLimitCount.ToString)
			sb.Append(Me.ShortenLinks.ToString)
			sb.Append(Me.ShowToolTips.ToString)
			For Each tU As twtUser In Me.UserList.Values
				sb.Append(tU.Handle & tU.ShowTweets.ToString)
			Next

			Return sb.ToString

		Catch ex As Exception
			Return ""
		End Try
	End Function

	''' <summary>
	''' Any exception, whether from building the base or from HashString, yields "" instead of
	''' propagating.
	''' </summary>
	Public ReadOnly Property PresetIdHash() As String
		Get
			Try
				Return HashString(Me.sIDHashBase())
			Catch ex As Exception
				Return ""
			End Try

		End Get
	End Property

	''' <summary>
	''' Holds only what changes which tweets are fetched: tags, retweet exclusion, limit, the count
	''' under Limit 4, and the user filter. Users are added only while FilterByUser is True. Display
	''' options such as sounds or tooltips never alter it.
	''' </summary>
	Private Function SearchChangeHashBase() As String
		Try
			Dim sB As New StringBuilder( _
				Me.HashTags _
			)
			With sB
				.Append(Me.ExcludeReTweets)
				.Append(Me.Limit.ToString)
				If Me.Limit = 4 Then .Append(Me.RecentLimitCount.ToString)
				.Append(Me.FilterByUser.ToString)
				If Me.FilterByUser Then
					For Each tnU As twtUser In UserList.Values
						.Append(tnU.ToString)
						.Append(tnU.ShowTweets.ToString)
					Next
				End If

			End With

			Return sB.ToString

		Catch ex As Exception
			Return ""
		End Try
	End Function

	Public ReadOnly Property SearchChangeHash() As String
		Get
			Return HashString(Me.SearchChangeHashBase)
		End Get
	End Property

	Property ExcludeReTweets() As Boolean
		Get
			Return bExclRTs
		End Get
		Set(ByVal value As Boolean)
			bExclRTs = value
		End Set
	End Property

	ReadOnly Property QueryInfo() As String
		Get
			Try
				Dim sB As New StringBuilder( _
						"Auto Load Tweets: " _
						 & IIf(Me.AutoLoadTweets, "YES", "NO").ToString _
					)
				sB.Append("   Play Sounds: " _
						 & IIf(Me.PlaySounds, "YES", "NO").ToString)
				sB.Append("   Show ToolTips: " _
						& IIf(Me.ShowToolTips, "YES", "NO").ToString)
				sB.Append( _
					vbCrLf & "Shorten Links in My Tweets: " _
						 & IIf(Me.ShortenLinks, "YES", "NO").ToString _
					)
				sB.Append( _
					   "   Include Hashtags in My Tweets: " _
						& IIf(Me.IncludeHashTags, "YES", "NO").ToString _
				   )
				sB.Append( _
					vbCrLf & "Hash Tags: " _
					 & Me.HashTags _
				)
				sB.Append( _
					vbCrLf & "Exclude RTs: " _
					& IIf(Me.ExcludeReTweets, "YES", "NO").ToString _
				)
				'----check limit options settings----
				Select Case Me.Limit
					Case twtSearchOptions.LIMIT_12H
						sB.Append(vbCrLf & "Limit To: LAST 12 HOURS")
					Case twtSearchOptions.LIMIT_24H
						sB.Append(vbCrLf & "Limit To: LAST 24 HOURS")
					Case twtSearchOptions.LIMIT_48H
						sB.Append(vbCrLf & "Limit To: LAST 48 HOURS")
					' For example, a count of 50 yields "Limit To: MOST RECENT 50 TWEETS".
					Case twtSearchOptions.LIMIT_COUNT
						sB.Append(vbCrLf & "Limit To: MOST RECENT " _
						 + Me.RecentLimitCount.ToString + " TWEETS")
				End Select
				'----now check the user filter----
				If Me.FilterByUser Then
					Dim sUFilter As New StringBuilder( _
						vbCrLf & "Show Tweets Only From: " _
						  & "" _
					)
					' Only users with ShowTweets are counted toward the cap of 19. With 25 such
					' users, the first 19 handles are listed, then one ". . ." line is added and
					' the loop stops.
					Dim iMaxU As Integer = 19
					Dim iUIdx As Integer = 0
					For Each tU As twtUser In Me.UserList.Values
						If tU.ShowTweets Then
							If iUIdx >= iMaxU Then
								sUFilter.Append(vbCrLf & ". . .")
								Exit For
							Else
								sUFilter.Append(vbCrLf & "@" & tU.Handle)
								iUIdx += 1
							End If
						End If
					Next
					' The heading is added only when at least one user is shown, so a filter with
					' no visible users adds no text.
					If iUIdx > 0 Then
						sB.Append(sUFilter)
					End If
				End If

				Return sB.ToString

			Catch ex As Exception
				Return ""

			End Try
		End Get
	End Property

	''' <summary>
	''' String conversion gives only Name, so two presets with the same name print alike even when
	''' their settings differ.
	''' </summary>
	Public Overrides Function ToString() As String
		Return Me.Name
	End Function

	Property CheckForMoreTweets() As Boolean
		Get
			Return bCheck4more
		End Get
		Set(ByVal value As Boolean)
			bCheck4more = value
		End Set
	End Property

End Class
