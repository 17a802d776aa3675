''' <summary>
''' One remote folder: its path and name, and the entries of its detail listing as clsFTPFileInfo.
''' </summary>
Public Class clsFTPDirectory
    Private sPath As String = ""
    Private cFiles As New List(Of clsFTPFileInfo)

    ''' <summary>
    ''' Absolute folder path without a trailing slash; the root is "", so a file's FullName is
    ''' always Path & "/" & name.
    ''' </summary>
    Public ReadOnly Property Path() As String
        Get
            Return sPath
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return sPath.Substring(sPath.LastIndexOf("/") + 1)
        End Get
    End Property

    Public ReadOnly Property Files() As List(Of clsFTPFileInfo)
        Get
            Return cFiles
        End Get
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal sFolder As String)
        sPath = ("/" & sFolder.Trim).Replace("//", "/").TrimEnd("/"c)
    End Sub

    ''' <summary>
    ''' Reads Unix-style detail lines ("-rw-r--r-- 1 user group 5 Dec 15 02:43 a.txt"); other lines
    ''' are skipped.
    ''' </summary>
    Public Sub New(ByVal lLines As List(Of String), ByVal sFolder As String)
        Me.New(sFolder)
        For Each sLine As String In lLines
            Dim sParts As String() = sLine.Trim.Split(New Char() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries)
            Dim lSize As Long
            If sParts.Length < 9 OrElse Not Long.TryParse(sParts(4), lSize) Then Continue For
            Dim tmDate As Date = Nothing
            Dim sWhen As String = sParts(5) & " " & sParts(6) & " " & sParts(7)
            Dim oCulture As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            If sParts(7).Contains(":") Then
                Date.TryParseExact(sWhen & " " & Now.Year.ToString, "MMM d HH:mm yyyy", oCulture, Globalization.DateTimeStyles.None, tmDate)
            Else
                Date.TryParseExact(sWhen, "MMM d yyyy", oCulture, Globalization.DateTimeStyles.None, tmDate)
            End If
            cFiles.Add(New clsFTPFileInfo(sParts(8), sPath, lSize, sParts(0), tmDate))
        Next
    End Sub
End Class
