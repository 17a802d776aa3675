Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Runtime.Serialization
Imports Twitterizer

''' <summary>
''' Provides information about twitter lists and members of the list.
''' </summary>
<Serializable()> Public Class twtListMembers
    ''' <summary>
    ''' Reading the name also stores "" when it was unset, so ListName never returns Nothing.
    ''' </summary>
    Dim sLName As String
    ''' <summary>
    ''' The name of the list
    ''' </summary>
    ''' <value>The twitter name for the list</value>
    ''' <returns>Returns the twitter name for the list</returns>
    Public Property ListName() As String
        Get
            If IsNothing(sLName) Then sLName = ""
            Return sLName
        End Get
        Set(ByVal value As String)
            sLName = value
        End Set
    End Property

    ''' <summary>
    ''' DateTime is a value type, so an unset date reads as DateTime.MinValue.
    ''' </summary>
    Dim tLUpdateDate As DateTime
    ''' <summary>
    ''' Date list was fetched from twitter
    ''' </summary>
    ''' <value>Date when list was fetched</value>
    ''' <returns>returns the last update time for the list</returns>
    Public Property LastUpdateDate As DateTime
        Get
            If IsNothing(tLUpdateDate) Then tLUpdateDate = Nothing
            Return tLUpdateDate
        End Get
        Set(ByVal value As DateTime)
            tLUpdateDate = value
        End Set
    End Property

    Dim lNextCursor As Long = -1
    ''' <summary>
    ''' Provides a next cursor record for next group of values.
    ''' </summary>
    ''' <value>Value of next cursor</value>
    ''' <returns>Next Cursor position</returns>
    Public Property NextCursor() As Long
        Get
            Return lNextCursor
        End Get
        Set(ByVal value As Long)
            lNextCursor = value
        End Set
    End Property

    Dim iLID As Decimal
    ''' <summary>
    ''' provides a unique id for this twitter list.
    ''' </summary>
    ''' <value>decimal value for twitter list</value>
    ''' <returns>twitter list number (decimal)</returns>
    Public Property ListID As Decimal
        Get
            Return iLID
        End Get
        Set(ByVal value As Decimal)
            iLID = value
        End Set
    End Property

    Dim cMemb As Dictionary(Of Decimal, twtUser)
    ''' <summary>
    ''' Collection of  twtUser values for this list.
    ''' </summary>
    ''' <value>Collection of Twitter Users</value>
    ''' <returns>twtUsers list</returns>
    Public Property Members As Dictionary(Of Decimal, twtUser)
        Get
            ' The getter creates an empty dictionary on demand, so Members never returns Nothing,
            ' even after Set(Nothing) or loading a saved instance whose field was empty.
            If IsNothing(cMemb) Then cMemb = New Dictionary(Of Decimal, twtUser)
            Return cMemb
        End Get
        Set(ByVal value As Dictionary(Of Decimal, twtUser))
            cMemb = value
        End Set
    End Property

    ''' <summary>
    ''' Provides the aggregate size of the network (number of people that will see a retweet)
    ''' </summary>
    Public ReadOnly Property NetworkSize As Long
        Get
            ' Sums NumberOfFollowers per member, so a person who follows two members is counted
            ' twice. Members with 120 and 30 followers give 150, and an empty list gives 0.
            Dim followers As Long = 0

            For Each p In Members.Values
                followers += p.NumberOfFollowers
            Next

            Return followers
        End Get
    End Property

    ''' <summary>
    ''' Create a new list of twtUsers for a twitter list  
    ''' </summary>
    ''' <param name="sNLName">the twitter name of the list</param>
    ''' <param name="sNListID">The twitter ID for the list</param>
    Public Sub New(ByVal sNLName As String, ByVal sNListID As Decimal)
        Try
            Me.ListName = sNLName
            Me.ListID = sNListID
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>
''' Defines a collection of cached lists
''' </summary>
<System.Serializable()> _
Public Class cachedLists
    Dim cTLstCache As Dictionary(Of Decimal, twtListMembers)

    ''' <summary>
    ''' Serializes the collection to disk as a .dat file
    ''' </summary>
    Public Shared Function SerializeUserLists(ByVal oLists As cachedLists, ByVal sPath As String) As Boolean
        Try
            Dim formatter As New BinaryFormatter
            ' FileMode.Create truncates an existing file, so the seek to the end below stays at
            ' position 0 and the old cache is replaced, not appended to.
            Using stream As FileStream = File.Open(sPath, FileMode.Create)
                stream.Seek(0, SeekOrigin.End)
                ' Every object reachable from oLists must be marked Serializable. Otherwise
                ' Serialize throws, the file is closed and the function returns False instead of
                ' raising the error.
                formatter.Serialize(stream, oLists)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' deserializes a cachedLists collection from disk.
    ''' </summary>
    Public Shared Function DeSerializeUserLists(ByVal sPath As String) As cachedLists

        Try
            ' An empty path or a missing file yields an empty cache rather than an error. A
            ' Nothing path throws here, and the catch returns an empty cache as well.
            If sPath.Length = 0 OrElse Not File.Exists(sPath) Then
                Return New cachedLists
            End If
            Dim formatter As New BinaryFormatter
            Dim oLists As cachedLists
            Using stream As FileStream = File.OpenRead(sPath)
                ' If the file holds another type or is damaged, the cast or Deserialize throws and
                ' an empty cache is returned, so callers cannot tell a bad file from a missing one.
                oLists = DirectCast(formatter.Deserialize(stream), cachedLists)
            End Using
            Return oLists
        Catch ex As Exception
            Return New cachedLists
        End Try
    End Function

    ''' <summary>
    ''' Defines a collection of cached twitter lists.
    ''' </summary>
    ''' <value>Return a list of cachedLists</value>
    ''' <returns>cachedLists list</returns>
    Public Property TwitterListCache As Dictionary(Of Decimal, twtListMembers)
        Get
            ' Created on first read, so TwitterListCache is never Nothing.
            If IsNothing(cTLstCache) Then cTLstCache = New Dictionary(Of Decimal, twtListMembers)
            Return cTLstCache
        End Get
        Set(ByVal value As Dictionary(Of Decimal, twtListMembers))
            cTLstCache = value
        End Set
    End Property
End Class
