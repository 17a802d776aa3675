Imports Microsoft.Win32

''' <summary>
''' Registry, hashing and e-mail helpers shared by the programs.
''' </summary>
Public Module modCommon

    Public Enum numHK
        HKEY_CLASSES_ROOT
        HKEY_CURRENT_USER
        HKEY_LOCAL_MACHINE
        HKEY_USERS
    End Enum

    Private Function OpenHive(ByVal hive As numHK, ByVal is64 As Boolean) As RegistryKey
        Dim rView As RegistryView = If(is64, RegistryView.Registry64, RegistryView.Registry32)
        Select Case hive
            Case numHK.HKEY_CLASSES_ROOT
                Return RegistryKey.OpenBaseKey(RegistryHive.ClassesRoot, rView)
            Case numHK.HKEY_LOCAL_MACHINE
                Return RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, rView)
            Case numHK.HKEY_USERS
                Return RegistryKey.OpenBaseKey(RegistryHive.Users, rView)
            Case Else
                Return RegistryKey.OpenBaseKey(RegistryHive.CurrentUser, rView)
        End Select
    End Function

    Public Function RegKeyExists(ByVal hive As numHK, ByVal sPath As String, ByVal is64 As Boolean) As Boolean
        Try
            Using rKey As RegistryKey = OpenHive(hive, is64).OpenSubKey(sPath)
                Return rKey IsNot Nothing
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function RegKeyCreate(ByVal hive As numHK, ByVal sPath As String, ByVal is64 As Boolean) As Boolean
        Try
            Using rKey As RegistryKey = OpenHive(hive, is64).CreateSubKey(sPath)
                Return rKey IsNot Nothing
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' MD5 digest of the UTF-8 text as lower-case hex; the same text always gives the same hash.
    ''' </summary>
    Public Function HashString(ByVal sText As String) As String
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Dim bHash As Byte() = md5.ComputeHash(Text.Encoding.UTF8.GetBytes(If(sText, "")))
            Return BitConverter.ToString(bHash).Replace("-", "").ToLower
        End Using
    End Function

    ''' <summary>
    ''' Opens a new mail message in the desktop's mail program; False when none could be started.
    ''' </summary>
    Public Function OpenEmail(ByVal sAddress As String, ByVal sSubject As String, ByVal sBody As String) As Boolean
        Try
            Dim sMailTo As String = "mailto:" & sAddress & "?subject=" & Uri.EscapeDataString(sSubject) & "&body=" & Uri.EscapeDataString(sBody)
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                ' xdg-open is the desktop's opener on Linux.
                Process.Start("xdg-open", """" & sMailTo & """")
            Else
                Process.Start(sMailTo)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
