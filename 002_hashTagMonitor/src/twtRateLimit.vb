Imports Twitterizer

''' <summary>
''' Twitter Rate Limiting values and behaviors..
''' </summary>
Public Class twtRateLimit

    ''' <summary>
    ''' -1 means no limit has been read yet; TotalLimit uses the same default.
    ''' </summary>
    Dim iRLimit As Integer = -1
    ''' <summary>
    ''' Current Rate limite (number of calls)
    ''' </summary>
    ''' <value>Value for number of calls remaining.</value>
    ''' <returns>Returns the current rate limit.</returns>
    Public Property CurrentRateLimit As Integer
        Get
            Return iRLimit
        End Get
        Set(ByVal value As Integer)
            iRLimit = value
        End Set
    End Property

    Dim dtResetTime As DateTime = Nothing
    ''' <summary>
    ''' Time that calls to Twitter will reset.
    ''' </summary>
    ''' <value>Datetime for when reset will occur.</value>
    ''' <returns>Returns the reset time.</returns>
    Public Property ResetTime As DateTime
        Get
            Return dtResetTime
        End Get
        Set(ByVal value As DateTime)
            dtResetTime = value
        End Set
    End Property

    Dim iTotalRL As Integer = -1
    ''' <summary>
    ''' Total number of calls reset.
    ''' </summary>
    ''' <value>Value of 15 (previous limit) or 180 (current limit)</value>
    ''' <returns>Returns total available calls to Twitter within the rate limit.</returns>
    Public Property TotalLimit As Integer
        Get
            Return iTotalRL
        End Get
        Set(ByVal value As Integer)
            iTotalRL = value
        End Set
    End Property


    ''' <summary>
    ''' Stays 0 until SetLimits sees Remaining one below Total.
    ''' </summary>
    Dim iClockOffBy As Integer = 0
    ''' <summary>
    ''' Default included when current value for Computer Clock is less than the Reset time and LocalClockOffBy was set to a negative value
    ''' (more than 1 hour.. and less than 24 hours Before the Reset time).
    ''' </summary>
    ''' <returns>Value for when the computer clock is wrong. </returns>
    Public Property LocalClockOffBy As Integer
        Get
            Return iClockOffBy
        End Get
        Set(ByVal value As Integer)
            iClockOffBy = value
        End Set
    End Property

    Dim dtLastRead As DateTime
    ''' <summary>
    ''' Time that both current Rate Limit and Reset time were last read.
    ''' </summary>
    ''' <value> This is the most recent time that the rate limits were checked related to TotalLimit and Currentimit values.</value>
    ''' <returns>returns a datetime value that indicates the last time the twtRateLimit was updated with new values.</returns>
    Public Property LastRead As DateTime
        Get
            If IsNothing(dtLastRead) Then dtLastRead = Nothing
            Return dtLastRead
        End Get
        Set(ByVal value As DateTime)
            dtLastRead = value
        End Set
    End Property


    ''' <summary>
    ''' Used to set the limits.
    ''' </summary>
    ''' <param name="tRLimiting"></param>
    Public Sub SetLimits(tRLimiting As Twitterizer.RateLimiting)
        Try
            ' Responses without limit data have a Total of 0 and leave every stored value
            ' unchanged, so -1 or the previous reading survives them.
            If tRLimiting.Total > 0 Then
                Me.CurrentRateLimit = tRLimiting.Remaining
                Me.TotalLimit = tRLimiting.Total
                Me.ResetTime = tRLimiting.ResetDate
                ' Recorded in UTC, the same clock used for LocalClockOffBy.
                Me.LastRead = DateTime.UtcNow

                ' Runs only when Remaining is exactly one below Total. The value is the seconds
                ' from now to one hour before ResetTime: with ResetTime 14:15:00 and UtcNow
                ' 13:00:30, it is 870.
                If Me.CurrentRateLimit = (Me.TotalLimit - 1) Then
                    Me.LocalClockOffBy = CInt(Me.ResetTime.AddHours(-1).Subtract(DateTime.UtcNow).TotalSeconds)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Create a new RateLimit instance
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Preset a value. 
    ''' </summary>
    ''' <param name="iType"></param>
    Public Sub New(ByVal iType As Integer)
        ' Only 15 and 180 preset the limits; any other value leaves both at -1 until a response is
        ' read.
        Try
            Select Case iType
                Case Is = 15
                    'Originally it was a 15 call limit.
                    TotalLimit = iType
                    CurrentRateLimit = iType
                Case Is = 180
                    'Then it changed to 180 .. After a few all day breaks. 
                    TotalLimit = iType
                    CurrentRateLimit = iType
                Case Else
                    'No known values found so we want to first make sure we are setting this to a known value and allow the system to populate
                    TotalLimit = -1
                    CurrentRateLimit = -1
            End Select
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Provides an object to pull an existing setting from a TwitterResponse. 
    ''' </summary>
    ''' <param name="oNTRL">New twitter Response (in ResponseObject) instantiate this only if the object returned from TwitterResponse has a value for Rate Limiting.</param>
    Public Sub New(ByVal oNTRL As Twitterizer.RateLimiting)
        ' Unlike SetLimits, this copies the values without checking Total, so a response with no
        ' limit data is stored as it comes.
        Try
            Me.CurrentRateLimit = oNTRL.Remaining
            Me.TotalLimit = oNTRL.Total
            Me.ResetTime = oNTRL.ResetDate
            Me.LastRead = DateTime.UtcNow
        Catch ex As Exception

        End Try
    End Sub
End Class
