' Holds one processing log entry made of an operation code, a status code, a message text and a
' date. The Operation and ProcessingStatus setters accept only the codes listed under Class
' Constants and turn any other value into PROC_OTHER or PROC_STAT_UNKNOWN. OperationName and
' StatusTitle map the stored codes to display text. TTipMessage joins the operation name, date and
' message into a two-line tooltip text. The constructors assign through the properties, so the
' same code checks apply.
Option Explicit On 
Option Strict On

Public Class procMessage

#Region "Class Constants"

    ''' <summary>
    ''' Operation codes accepted by the Operation setter; any other value is stored as PROC_OTHER.
    ''' </summary>
    Public Const PROC_OTHER As Integer = 0
    Public Const PROC_FTP As Integer = 1
    Public Const PROC_MBAG As Integer = 2
    Public Const PROC_FLE_COPY As Integer = 3
    Public Const PROC_ITEM_DELIVERY As Integer = 4
    Public Const PROC_LICENSE_UPDATE As Integer = 5
    Public Const PROC_STOCK_UPDATE As Integer = 6
    Public Const PROC_LICENSE_SUSPEND As Integer = 7

    ''' <summary>
    ''' Status codes accepted by the ProcessingStatus setter; any other value, including 0, is
    ''' stored as PROC_STAT_UNKNOWN.
    ''' </summary>
    Public Const PROC_STAT_UNKNOWN As Integer = 0
    Public Const PROC_STAT_OK As Integer = 100
    Public Const PROC_STAT_ERRORS As Integer = 101
    Public Const PROC_STAT_FAIL As Integer = 102

#End Region

#Region "Class Storage"

    Private tmDate As Date
    Private iOperation As Integer
    ''' <summary>
    ''' A new entry reports unknown status, shown as "n/a", until ProcessingStatus is set.
    ''' </summary>
    Private iStat As Integer = PROC_STAT_UNKNOWN
    Private sMsg As String

#End Region

#Region "Class Properties"

    Public Property msgDate() As Date
        Get
            'this is a fix for when reading messages from the database, in case it is NULL
            If IsNothing(tmDate) Then
                tmDate = Nothing
            End If
            Return (tmDate)
        End Get
        Set(ByVal value As Date)
            tmDate = value
        End Set
    End Property

    Public Property Operation() As Integer
        Get
            Return iOperation
        End Get
        Set(ByVal value As Integer)
            ' Example: setting 9 falls to Case Else and stores 0 (PROC_OTHER), while setting 4
            ' stores 4 (PROC_ITEM_DELIVERY).
            Select Case value
                Case PROC_FLE_COPY, PROC_FTP, PROC_ITEM_DELIVERY, PROC_LICENSE_SUSPEND, PROC_LICENSE_UPDATE, PROC_MBAG, PROC_STOCK_UPDATE
                    iOperation = value
                Case Else
                    iOperation = PROC_OTHER
            End Select
        End Set
    End Property

    Public ReadOnly Property OperationName() As String
        Get
            Select Case iOperation
                Case PROC_FLE_COPY
                    Return "Copy Files"
                Case PROC_FTP
                    Return "FTP Read"
                Case PROC_ITEM_DELIVERY
                    Return "Item Delivery"
                Case PROC_LICENSE_SUSPEND
                    Return "License Suspended"
                Case PROC_LICENSE_UPDATE
                    Return "License Update"
                Case PROC_MBAG
                    Return "Mail Bag Parsing"
                Case PROC_STOCK_UPDATE
                    Return "Stock Update"
                Case Else
                    Return "Other"
            End Select
        End Get

    End Property

    Public Property ProcessingStatus() As Integer
        Get
            Return iStat
        End Get
        Set(ByVal value As Integer)
            ' Example: 100 is kept as 100, while 103 becomes PROC_STAT_UNKNOWN and StatusTitle
            ' then returns "n/a".
            Select Case value
                Case PROC_STAT_ERRORS, PROC_STAT_FAIL, PROC_STAT_OK
                    iStat = value
                Case Else
                    iStat = PROC_STAT_UNKNOWN
            End Select
        End Set
    End Property

    Public ReadOnly Property StatusTitle() As String
        Get
            Select Case iStat
                Case PROC_STAT_ERRORS
                    Return "Completed With Errors"
                Case PROC_STAT_FAIL
                    Return "Failed"
                Case PROC_STAT_OK
                    Return "OK"
                Case Else
                    Return "n/a"
            End Select
        End Get
    End Property

    Public Property Message() As String
        Get
            ' A null message is replaced in the field by an empty string, so TTipMessage can read
            ' Length without a null check.
            If IsNothing(sMsg) Then
                sMsg = ""
            End If
            Return (sMsg)
        End Get
        Set(ByVal value As String)
            sMsg = value
        End Set
    End Property

    Public ReadOnly Property TTipMessage() As String
        Get
            ' An empty message gives an empty tooltip whatever the operation and date are.
            If Message.Length > 0 Then
                Dim sz As New System.Text.StringBuilder(OperationName)
                ' The date is shown only when its year is after 1900, so a default Date (year 1)
                ' is left out. Example: operation 4, default date and message "done" give "Item
                ' Delivery", a line break, then "done".
                If msgDate.Year > 1900 Then sz.Append(" " & msgDate.ToString)
                sz.Append(vbCrLf & Message)
                Return (sz.ToString)
            Else
                Return ("")
            End If
        End Get
    End Property

#End Region

    Public Sub New()
        'nothing to do here
    End Sub

    ''' <summary>
    ''' The date keeps its default, so TTipMessage omits it.
    ''' </summary>
    Public Sub New(ByVal iNOperation As Integer, ByVal iNStatus As Integer, ByVal sNMsg As String)
        Try
            Operation = iNOperation
            ProcessingStatus = iNStatus
            Message = sNMsg
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Same as the three-argument constructor, but also sets the date that TTipMessage can show.
    ''' </summary>
    Public Sub New(ByVal iNOperation As Integer, ByVal iNStatus As Integer, ByVal sNMsg As String, ByVal tmNDate As Date)
        Try
            Operation = iNOperation
            ProcessingStatus = iNStatus
            Message = sNMsg
            msgDate = tmNDate
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

End Class
