Imports Newtonsoft.Json.Linq

''' <summary>
''' The bit.ly shorten answer: Results.ShortURL is the short link ("" when none came back).
''' </summary>
Public Class bitlyResponse

    Public Class bitlyResult
        Public Property ShortURL As String = ""
    End Class

    Public Property Results As New bitlyResult

    Public Sub New(ByVal sJson As String)
        ' "results" holds one entry per long link, keyed by that link.
        For Each oResult As JProperty In JObject.Parse(sJson)("results").Children(Of JProperty)()
            Results.ShortURL = oResult.Value("shortUrl").ToString
        Next
    End Sub

End Class
