Imports Twitterizer
Imports System

''' <summary>
''' Holds one list's metadata and its members keyed by handle. The string getters turn Nothing into
''' an empty string.
''' </summary>
Public Class twtUserList

    Private sName As String
    ''' <summary>
    ''' Starts at -1 and changes only when a caller sets NextCursor.
    ''' </summary>
    Private lNextCursor As Long = -1
    Private sOName As String
    Private dcOID As Decimal
    Private sSlug As String
    Private dID As Decimal
    Private iMCount As Integer
    Private cMList As Dictionary(Of String, twtUser)
    Private sDescrip As String

    Public Property Name As String
        Get
            If IsNothing(sName) Then sName = ""
            Return sName
        End Get
        Set(value As String)
            sName = value
        End Set
    End Property
    Public Property NextCursor As Long
        Get
            Return lNextCursor
        End Get
        Set(value As Long)
            lNextCursor = value
        End Set
    End Property
    Public Property OwnerScreenName As String
        Get
            If IsNothing(sOName) Then sOName = ""
            Return sOName
        End Get
        Set(value As String)
            sOName = value
        End Set
    End Property
    Public Property OwnerID As Decimal
        Get
            Return dcOID
        End Get
        Set(value As Decimal)
            dcOID = value
        End Set
    End Property
    Public Property Slug As String
        Get
            If IsNothing(sSlug) Then sSlug = ""
            Return sSlug
        End Get
        Set(value As String)
            sSlug = value
        End Set
    End Property
    Public Property ID As Decimal
        Get
            If IsNothing(dID) Then dID = 0
            Return dID
        End Get
        Set(value As Decimal)
            dID = value
        End Set
    End Property
    Public Property MemberCount As Integer
        Get
            If IsNothing(iMCount) Then iMCount = 0
            Return iMCount
        End Get
        Set(value As Integer)
            iMCount = value
        End Set
    End Property
    Public Property MemberList As Dictionary(Of String, twtUser)
        Get
            ' The getter creates an empty dictionary on first read, so callers can add to the
            ' returned dictionary directly and the additions are kept.
            If IsNothing(cMList) Then cMList = New Dictionary(Of String, twtUser)
            Return cMList
        End Get
        Set(value As Dictionary(Of String, twtUser))
            ' Rebuilds the dictionary from the incoming values only, re-keying each by its Handle
            ' and storing a copy made with the twtUser copy constructor. A duplicate handle makes
            ' Add throw, which is swallowed, so entries before it stay and the rest are dropped. A
            ' Nothing value leaves an empty dictionary.
            Try
                cMList = New Dictionary(Of String, twtUser)
                For Each oU As twtUser In value.Values
                    cMList.Add(oU.Handle, New twtUser(oU))
                Next
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property Description As String
        Get
            If IsNothing(sDescrip) Then sDescrip = ""
            Return sDescrip
        End Get
        Set(value As String)
            sDescrip = value
        End Set
    End Property

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies metadata only, so MemberList stays empty and MemberCount is just the reported number.
    ''' Assignments run in order, so if tNList.User is Nothing the owner fields keep their defaults
    ''' while the earlier fields are already set.
    ''' </summary>
    Public Sub New(ByVal tNList As TwitterList)
        Try
            Name = tNList.Name
            MemberCount = tNList.NumberOfMembers
            ID = tNList.Id
            Slug = tNList.Slug
            Description = tNList.Description
            OwnerScreenName = tNList.User.ScreenName
            OwnerID = tNList.User.Id
        Catch ex As Exception

        End Try
    End Sub

End Class
