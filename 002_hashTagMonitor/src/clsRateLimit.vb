''' <summary>
''' The two Twitter rate limits: calls allowed in each 15-minute window.
''' </summary>
Public Module clsRateLimit
    Public Const RATE_LIMIT_15 As Integer = 15
    Public Const RATE_LIMIT_180 As Integer = 180
End Module
