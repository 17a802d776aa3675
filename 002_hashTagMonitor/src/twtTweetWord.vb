Option Strict On
Option Explicit On
Option Infer Off

Imports System.Net
Imports Newtonsoft.Json

Public Class twtTweetWord
	Public Const WORD_WORD As Integer = 0
	Public Const WORD_LINK As Integer = 1
	Public Const WORD_USER As Integer = 2
	Public Const WORD_HASHTAG As Integer = 3
	Private iWType As Integer = 0
    Private sWord As String
	Private iS_IDX As Integer = 0
	Private iE_IDX As Integer = 0

	Public Shared Function IsLink(ByVal sWord As String) As Boolean
		Try
			Dim sCheckWord As String = sWord.ToLower.Trim
			Dim bLinkCheck As Boolean = (sCheckWord.StartsWith("http://") OrElse sCheckWord.StartsWith("https://"))
			If bLinkCheck = False Then
				Return False
			Else
				Select Case sCheckWord
					Case "http://", "https://", _
						"http://w", "http://ww", "http://www", "http://www.", _
						"https://w", "https://ww", "https://www", "https://www."
						Return False
					Case Else
						Dim sCheckBase As String = ""
                        For i As Integer = 0 To 2
                            sCheckBase = twtTweetWord.GetLongURL(sCheckWord).ToLower.Trim
                            If sCheckBase = "" Then
                                Return False
                            Else
                                If sCheckBase.ToLower = sCheckWord.ToLower Then
                                    i = 2
                                Else
                                    sCheckWord = sCheckBase
                                End If
                            End If
                        Next

                        ' If the loop finishes without returning, sCheckBase is non-empty, so
                        ' reaching this line means the URL answered.
                        Return sCheckBase.Length > 0

				End Select
			End If

		Catch ex As Exception
			Return False
		End Try
	End Function

	''' <summary>
	''' Auto-redirect is off, so a 3xx reply comes back as is and its Location header gives the next
	''' hop. A reply without Location returns the input URL. Any exception, such as a bad URL, a
	''' timeout or an error status, returns "".
	''' </summary>
	Public Shared Function GetLongURL(ByVal sURL As String) As String
		Dim reqLongUrl As Net.HttpWebRequest
		Dim LongUrl As String = ""

		Try
			reqLongUrl = DirectCast(HttpWebRequest.Create(sURL), HttpWebRequest)
			reqLongUrl.AllowAutoRedirect = False
			reqLongUrl.Timeout = 1000
			Dim resp As WebResponse = reqLongUrl.GetResponse()
			'NOTE: changed test to check for nothing or zero lenght. these situations yeild the
			'same result for this code
            If IsNothing(resp.Headers.Item("Location")) OrElse _
            resp.Headers.Item("Location").Length = 0 Then
                LongUrl = sURL
            Else
                LongUrl = resp.Headers.Item("Location")
            End If
            reqLongUrl.Abort()

            Return LongUrl

        Catch ex As Exception
            If Not IsNothing(reqLongUrl) Then
                reqLongUrl.Abort()
                reqLongUrl = Nothing
            End If
			Return ""

		End Try
	End Function

	''' <summary>
	''' Input without an http prefix is returned unchanged. Otherwise the URL is sent to the bit.ly
	''' shorten API and the short URL is read through bitlyResponse. Any failure returns the
	''' original text.
	''' </summary>
	Public Shared Function getShortURL(ByVal sBaseURL As String) As String
		Try
			Dim sHTTP As String = sBaseURL.ToLower.Trim
			Dim bLinkCheck As Boolean = (sHTTP.StartsWith("http://") Or sHTTP.StartsWith("https://"))
			If Not bLinkCheck Then
				Return sBaseURL
			Else
				Dim sBitlyResponse As String
				Dim oWC As New WebClient
				Dim sURL As String
				' EscapeDataString stops characters such as & and ? in the long URL from splitting
				' the query string.
				sURL = "http://api.bit.ly/shorten?version=2.0.1&" _
					& "longUrl=" _
					& Uri.EscapeDataString(sBaseURL.Trim) & "&" _
					& "login=BITLY_LOGIN&" _
					& "apiKey=BITLY_API_KEY"
				sBitlyResponse = oWC.DownloadString(sURL)
				Dim jsonBitLy As New bitlyResponse(sBitlyResponse)
				Return jsonBitLy.Results.ShortURL

			End If

		Catch ex As Exception
			Return sBaseURL
		End Try
	End Function

	''' <summary>
	''' The two-argument form leaves EndIDX at 0.
	''' </summary>
	Public Sub New(ByVal sNWord As String, _
		   ByVal iNS_IDX As Integer)
		Word = sNWord
		StartIDX = iNS_IDX
	End Sub

	Public Sub New(ByVal sNWord As String, _
						ByVal iNS_IDX As Integer, _
						ByVal iNE_IDX As Integer)
		Word = sNWord
		StartIDX = iNS_IDX
		EndIDX = iNE_IDX
	End Sub

	Public Sub New()

	End Sub

    Property WordType() As Integer
		Get
			'----now check to see if word is a hashtag, @user, or link----
			Select Case Left(Me.Word, 1).ToLower
				Case "@"
					' A lone "@" counts as a plain word. For example, "@" gives WORD_WORD, while
					' "@a" gives WORD_USER.
					If Me.Word.Trim.Length < 2 Then
						iWType = WORD_WORD
					Else
						iWType = WORD_USER
					End If
				Case "#"
					If Me.Word.Trim.Length < 2 Then _
						iWType = WORD_WORD _
					Else _
						iWType = WORD_HASHTAG
				Case "h"
					iWType = WORD_WORD
					If Me.Word.ToLower.StartsWith("http") Then
						If Me.Word.ToLower.StartsWith("http://t.co/") Then
							iWType = WORD_LINK
						Else
							If twtTweetWord.IsLink(Me.Word) Then iWType = WORD_LINK
						End If
					End If
				' An empty Word ends up here because Left returns "". IsLink("") is False, so the
				' result is WORD_WORD.
				Case Else
					If twtTweetWord.IsLink(Me.Word) Then
						iWType = WORD_LINK
					Else
						iWType = WORD_WORD
					End If
			End Select

			Return iWType
		End Get
		Set(value As Integer)
			iWType = value
		End Set
    End Property

    Public Property Word() As String
        Get
            If IsNothing(sWord) Then sWord = ""
            Return sWord
        End Get
        Set(ByVal value As String)
            sWord = value
        End Set
    End Property

    Property StartIDX() As Integer
        Get
            Return iS_IDX
        End Get
        Set(ByVal value As Integer)
            iS_IDX = value
        End Set
    End Property

    Public Property EndIDX As Integer
        Get
            Return iE_IDX
        End Get
        Set(ByVal value As Integer)
            iE_IDX = value
        End Set
    End Property

End Class
