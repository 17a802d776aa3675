Imports Twitterizer
Imports System
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Holds the app key and secret, the PIN and two OAuth token responses for one account. Shared
''' helpers save or load either one instance or a string-keyed dictionary of instances with
''' BinaryFormatter.
''' </summary>
<Serializable>
Public Class twtUserAuthInfo

    ''' <summary>
    ''' Writes the whole object to sPath, replacing any existing file, and returns True. Any
    ''' failure, such as a bad path or a member that cannot be serialized, becomes False instead of
    ''' an exception.
    ''' </summary>
    Public Shared Function SerializeUserAuthInfo(ByVal oUAuthInfo As twtUserAuthInfo, ByVal sPath As String) As Boolean
        Try
            Dim Serializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            'now write it to file using a Filestream
            Using SerializedStream As System.IO.FileStream = System.IO.File.Open(sPath, FileMode.Create)
                ' FileMode.Create has already truncated the file, so the end is position zero and
                ' the data is written from the start.
                SerializedStream.Seek(0, SeekOrigin.End)
                Serializer.Serialize(SerializedStream, oUAuthInfo)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads back what SerializeUserAuthInfo wrote. An empty path, a missing file, a Nothing path,
    ''' unreadable content or content of another type all yield a fresh default instance, so a
    ''' failed load looks the same as a first run.
    ''' </summary>
    Public Shared Function DeSerializeUserAuthInfo(ByVal sPath As String) As twtUserAuthInfo
        Try
            If sPath.Length = 0 OrElse Not File.Exists(sPath) Then Return New twtUserAuthInfo()
            Dim Deserializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            Dim oRes As twtUserAuthInfo
            Using SerializedStream As System.IO.FileStream = System.IO.File.OpenRead(sPath)
                oRes = CType(Deserializer.Deserialize(SerializedStream), twtUserAuthInfo)
            End Using
            Return oRes
        Catch ex As Exception
            Return New twtUserAuthInfo()
        End Try
    End Function

    ''' <summary>
    ''' Applies the same pattern as SerializeUserAuthInfo to the whole dictionary, so every key and
    ''' entry goes into one file.
    ''' </summary>
    Public Shared Function SerializeDictionary(ByVal tList As Dictionary(Of String, twtUserAuthInfo), ByVal sPath As String) As Boolean
        Try
            Dim Serializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            'now write it to file using a Filestream
            Using SerializedStream As System.IO.FileStream = System.IO.File.Open(sPath, FileMode.Create)
                SerializedStream.Seek(0, SeekOrigin.End)
                Serializer.Serialize(SerializedStream, tList)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike DeSerializeUserAuthInfo, only an empty path or a missing file gives an empty
    ''' dictionary. A Nothing path, a read error or a failed cast is passed on to the caller.
    ''' </summary>
    Public Shared Function DeSerializeDictionary(ByVal sPath As String) As Dictionary(Of String, twtUserAuthInfo)
        Try
            If sPath.Length = 0 OrElse Not File.Exists(sPath) Then Return New Dictionary(Of String, twtUserAuthInfo)
            Dim Deserializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            Dim oRes As Dictionary(Of String, twtUserAuthInfo)
            Using SerializedStream As System.IO.FileStream = System.IO.File.OpenRead(sPath)
                oRes = CType(Deserializer.Deserialize(SerializedStream), Dictionary(Of String, twtUserAuthInfo))
            End Using
            Return oRes
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private sPIN As String
    Private sAppAccessKey As String
    Private sAppAccessSecret As String
    Private oAppAuthToken As OAuthTokenResponse
    Private oUserAccessToken As OAuthTokenResponse

    ''' <summary>
    ''' The PIN reads as an empty string when unset. AppAccessKey and AppAccessSecret below return
    ''' whatever was stored, Nothing included.
    ''' </summary>
    Public Property AccessPIN As String
        Get
            If IsNothing(sPIN) Then sPIN = ""
            Return sPIN
        End Get
        Set(value As String)
            sPIN = value
        End Set
    End Property
    Public Property AppAccessKey As String
        Get
            Return sAppAccessKey
        End Get
        Set(value As String)
            sAppAccessKey = value
        End Set
    End Property
    Public Property AppAccessSecret As String
        Get
            Return sAppAccessSecret
        End Get
        Set(value As String)
            sAppAccessSecret = value
        End Set
    End Property
    ''' <summary>
    ''' The getter creates an empty token on first read, so chained reads such as
    ''' UserAccessToken.ScreenName never meet a null token.
    ''' </summary>
    Public Property AppAuthorizationToken As OAuthTokenResponse
        Get
            If IsNothing(oAppAuthToken) Then oAppAuthToken = New OAuthTokenResponse()
            Return oAppAuthToken
        End Get
        Set(value As OAuthTokenResponse)
            ' Stores a new object holding copies of five fields, so later reassigning fields on
            ' the caller's object does not reach this one. A Nothing value throws as soon as its
            ' fields are read.
            oAppAuthToken = New OAuthTokenResponse()
            With oAppAuthToken
                .ScreenName = value.ScreenName
                .Token = value.Token
                .TokenSecret = value.TokenSecret
                .UserId = value.UserId
                .VerificationString = value.VerificationString
            End With
        End Set
    End Property
    Public Property UserAccessToken As OAuthTokenResponse
        Get
            If IsNothing(oUserAccessToken) Then oUserAccessToken = New OAuthTokenResponse()
            Return oUserAccessToken
        End Get
        Set(value As OAuthTokenResponse)
            oUserAccessToken = New OAuthTokenResponse()
            With oUserAccessToken
                .ScreenName = value.ScreenName
                .Token = value.Token
                .TokenSecret = value.TokenSecret
                .UserId = value.UserId
                .VerificationString = value.VerificationString
            End With
        End Set
    End Property

    ''' <summary>
    ''' Both constructors first set the PIN to empty and the key and secret to the same fixed
    ''' strings.
    ''' </summary>
    Public Sub New()
        sPIN = ""
        sAppAccessKey = "YOUR_CONSUMER_KEY"
        sAppAccessSecret = "YOUR_CONSUMER_SECRET"
    End Sub
    ''' <summary>
    ''' Copies through the property setters, so both tokens are duplicated rather than shared. If
    ''' the source is Nothing, the exception is swallowed and the fixed values above remain.
    ''' </summary>
    Public Sub New(ByVal oNUserInfo As twtUserAuthInfo)
        sPIN = ""
        sAppAccessKey = "YOUR_CONSUMER_KEY"
        sAppAccessSecret = "YOUR_CONSUMER_SECRET"
        Try
            With Me
                .AccessPIN = oNUserInfo.AccessPIN
                .AppAccessKey = oNUserInfo.AppAccessKey
                .AppAccessSecret = oNUserInfo.AppAccessSecret
                .AppAuthorizationToken = oNUserInfo.AppAuthorizationToken
                .UserAccessToken = oNUserInfo.UserAccessToken
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the user token's screen name. On an instance never given a token the getter supplies an
    ''' empty one, and the result is "@" followed by that name, which is just "@" when the name is
    ''' Nothing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "@" & Me.UserAccessToken.ScreenName
    End Function

End Class
