' Stand-in for the maker's licensing library (cdwLicense), which cannot be had here.
' It holds only the members the program calls and always refuses: no licence, no trial, no key.

Public Class clsCDWLicense

    Public Enum CDWLicType
        clTempLicense = 1
        clIDLicense = 2
        clPermLicense = 3
    End Enum

    Public Sub New(ByVal sRegKeyRoot As String, ByVal sDataFolder As String)
    End Sub

    Public Sub New(ByVal sRegKeyRoot As String, ByVal sDataFolder As String, ByVal sKey1 As String, ByVal sKey2 As String, ByVal sKey3 As String, ByVal sKey4 As String)
    End Sub

    ''' <summary>No licence of any type: 0 is none of the CDWLicType values.</summary>
    Public ReadOnly Property LicenseType As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property DaysLeft As Integer
        Get
            Return 0
        End Get
    End Property

End Class

Public Class License

    ''' <summary>Registration is always refused.</summary>
    Public Function Register(ByVal sDataFolder As String, ByVal sRegKeyRoot As String, ByVal sProductName As String, ByVal sAppCode As String,
                             ByVal bSilent As Boolean, ByVal sngVersion As Single, ByVal iLevel As Integer, ByVal sKey As String) As Boolean
        Return False
    End Function

End Class
