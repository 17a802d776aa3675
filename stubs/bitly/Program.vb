' Stand-in for the bit.ly link shortener, which cannot be had here: an HTTP proxy on loopback that
' the program reaches through its http_proxy setting. It answers the v2.0.1 shorten call of
' api.bit.ly, redirects each short link it made to its long one, and answers any other address as
' found. Usage: mono bitly.exe PORT
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module Program
    ''' <summary>
    ''' Short links live only in these two maps, so after a restart earlier ones answer 404, unlike
    ''' bit.ly, where they keep redirecting.
    ''' </summary>
    Private ReadOnly cByLong As New Dictionary(Of String, String)
    Private ReadOnly cByHash As New Dictionary(Of String, String)

    Sub Main(ByVal args As String())
        Dim oListener As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 8099))
        oListener.Start()
        Do
            Dim oClient As TcpClient = oListener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(oClient))
        Loop
    End Sub

    Private Sub Serve(ByVal oClient As TcpClient)
        Try
            Using oClient
                Dim oStream As NetworkStream = oClient.GetStream()
                Dim oReader As New StreamReader(oStream)
                Dim sTarget As String = oReader.ReadLine().Split(" "c)(1)
                Dim sHost As String = ""
                Dim sLine As String = oReader.ReadLine()
                While Not String.IsNullOrEmpty(sLine)
                    If sLine.ToLower.StartsWith("host:") Then sHost = sLine.Substring(5).Trim
                    sLine = oReader.ReadLine()
                End While
                Dim oUri As New Uri(If(sTarget.StartsWith("/"), "http://" & sHost & sTarget, sTarget))
                Dim oWriter As New StreamWriter(oStream)
                oWriter.Write(Answer(oUri))
                oWriter.Flush()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    Private Function Answer(ByVal oUri As Uri) As String
        Select Case oUri.Host.ToLower
            Case "api.bit.ly"
                ' Only longUrl is read; the login and apiKey that bit.ly's shorten call requires
                ' are not checked, so any credentials are accepted.
                Return Reply("200 OK", "application/json", Shorten(Web.HttpUtility.ParseQueryString(oUri.Query)("longUrl")), "")
            Case "bit.ly"
                SyncLock cByHash
                    Dim sHash As String = oUri.AbsolutePath.Trim("/"c)
                    If cByHash.ContainsKey(sHash) Then Return Reply("301 Moved Permanently", "text/plain", "", "Location: " & cByHash(sHash) & vbCrLf)
                End SyncLock
                Return Reply("404 Not Found", "text/plain", "not found", "")
            Case Else
                Return Reply("200 OK", "text/plain", "found", "")
        End Select
    End Function

    ''' <summary>The same long link always gets the same five-character hash.</summary>
    Private Function Shorten(ByVal sLongUrl As String) As String
        Dim oAnswer As New JObject
        If String.IsNullOrEmpty(sLongUrl) Then
            oAnswer("errorCode") = 500
            oAnswer("errorMessage") = "MISSING_ARG_LONGURL"
            oAnswer("results") = New JObject
            oAnswer("statusCode") = "ERROR"
            Return oAnswer.ToString(Formatting.Indented)
        End If
        Dim sHash As String
        SyncLock cByHash
            If Not cByLong.TryGetValue(sLongUrl, sHash) Then
                sHash = ToBase36(cByHash.Count + 1679616)
                cByLong(sLongUrl) = sHash
                cByHash(sHash) = sLongUrl
            End If
        End SyncLock
        Dim oResult As New JObject
        oResult("userHash") = sHash
        oResult("hash") = sHash
        oResult("shortUrl") = "http://bit.ly/" & sHash
        oAnswer("errorCode") = 0
        oAnswer("errorMessage") = ""
        oAnswer("results") = New JObject(New JProperty(sLongUrl, oResult))
        oAnswer("statusCode") = "OK"
        Return oAnswer.ToString(Formatting.Indented)
    End Function

    Private Function ToBase36(ByVal iValue As Integer) As String
        Const sDigits As String = "0123456789abcdefghijklmnopqrstuvwxyz"
        Dim sOut As String = ""
        Do
            sOut = sDigits(iValue Mod 36) & sOut
            iValue \= 36
        Loop While iValue > 0
        Return sOut
    End Function

    Private Function Reply(ByVal sStatus As String, ByVal sType As String, ByVal sBody As String, ByVal sHeaders As String) As String
        Return "HTTP/1.1 " & sStatus & vbCrLf & "Content-Type: " & sType & vbCrLf & sHeaders &
               "Content-Length: " & Text.Encoding.UTF8.GetByteCount(sBody) & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & sBody
    End Function
End Module
