''' <summary>
''' Holds connection settings for an FTP server, read from text made of "Name:Value" lines, together
''' with a small read-only record describing one remote file. The text constructor of clsFTPSettings
''' splits the text into lines and hands each line to clsSetting for parsing. It then matches the
''' name, ignoring case, against a fixed set of keys; unknown names and lines without a colon are
''' ignored. Every setting can also be assigned through the writable properties after using the
''' empty constructor. HashBase folds every property into one string, so two settings objects with
''' equal values yield equal strings. clsFTPFileInfo is filled once through its constructor and only
''' read afterwards.
''' </summary>
Public Class clsFTPFileInfo
    Private sFName As String = ""
    Private sPath As String = ""
    Private lSize As Int64 = 0
    Private tmFDate As Date = Nothing
    Private sPermission As String = ""
    Public ReadOnly Property FullName() As String
        Get
            ' Joins with a single slash and no checks: Path "/pub" and Filename "a.zip" give
            ' "/pub/a.zip", a Path ending in "/" gives a doubled slash, and an empty Path gives
            ' "/a.zip".
            Return Path & "/" & Filename
        End Get
    End Property
    Public ReadOnly Property Filename() As String
        Get
            Return sFName
        End Get
    End Property
    Public ReadOnly Property Path() As String
        Get
            Return sPath
        End Get
    End Property
    Public ReadOnly Property Size() As Int64
        Get
            Return lSize
        End Get
    End Property
    Public ReadOnly Property FileDateTime() As Date
        Get
            Return tmFDate
        End Get
    End Property
    Public ReadOnly Property Permission() As String
        Get
            Return sPermission
        End Get
    End Property
    Public ReadOnly Property Extension() As String
        Get
            Try
                ' Returns the extension with its dot, e.g. ".zip" for "a.zip", and "" when the
                ' name has no dot; if the framework call throws on the name, the catch also yields
                ' "".
                Return System.IO.Path.GetExtension(sFName)
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    Public ReadOnly Property NameOnly() As String
        Get
            Try
                ' Only the last extension is removed, so "a.tar.gz" gives "a.tar".
                Return System.IO.Path.GetFileNameWithoutExtension(sFName)
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Stores the values exactly as given, without trimming or validation; note that permission
    ''' comes before the date in the argument list.
    ''' </summary>
    Public Sub New(sNName As String, sNPath As String, lNSize As Int64, sNPermission As String, tmNDate As Date)
        Try
            sFName = sNName
            sPath = sNPath
            lSize = lNSize
            sPermission = sNPermission
            tmFDate = tmNDate
        Catch ex As Exception
        End Try
    End Sub
End Class
Public Class clsFTPSettings
    ''' <summary>
    ''' Only HostName starts as "". The other string fields stay Nothing until a setting or property
    ''' assigns them, and Port stays 0 when no PORT line is read.
    ''' </summary>
    Private sHName As String = ""
    Private sUserName As String
    Private sUploadFolderName As String
    Private sPassword As String
    Private sDownloadFolderName As String
    Private iPort As Integer
    Private sIP As String
    Private bBinary As Boolean
    Private bPassive As Boolean
    Private bKeepAlive As Boolean
    Private bUseRoot As Boolean
    ''' <summary>
    ''' UseStream and UseSecureFTP are never filled by the text constructor, so they stay False
    ''' unless set through their properties.
    ''' </summary>
    Private bUseStream As Boolean
    Private bUseFTPS As Boolean
    Private sHBase As String
    Public Property HostName() As String
        Get
            Return sHName
        End Get
        Set(value As String)
            sHName = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return sUserName
        End Get
        Set(value As String)
            sUserName = value
        End Set
    End Property

    Public Property UploadFolderName() As String
        Get
            Return sUploadFolderName
        End Get
        Set(value As String)
            sUploadFolderName = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return sPassword
        End Get
        Set(value As String)
            sPassword = value
        End Set
    End Property

    Public Property DownloadFolderName() As String
        Get
            Return sDownloadFolderName
        End Get
        Set(value As String)
            sDownloadFolderName = value
        End Set
    End Property

    Public Property Port() As Integer
        Get
            Return iPort
        End Get
        Set(value As Integer)
            iPort = value
        End Set
    End Property

    Public Property IP() As String
        Get
            Return sIP
        End Get
        Set(value As String)
            sIP = value
        End Set
    End Property

    Public Property UseBinary() As Boolean
        Get
            Return bBinary
        End Get
        Set(value As Boolean)
            bBinary = value
        End Set
    End Property

    Public Property UsePassive() As Boolean
        Get
            Return bPassive
        End Get
        Set(value As Boolean)
            bPassive = value
        End Set
    End Property

    Public Property KeepAlive() As Boolean
        Get
            Return bKeepAlive
        End Get
        Set(value As Boolean)
            bKeepAlive = value
        End Set
    End Property

    Public Property UseRoot() As Boolean
        Get
            Return bUseRoot
        End Get
        Set(value As Boolean)
            bUseRoot = value
        End Set
    End Property
    Public Property UseStream() As Boolean
        Get
            Return bUseStream
        End Get
        Set(value As Boolean)
            bUseStream = value
        End Set
    End Property
    Public Property UseSecureFTP() As Boolean
        Get
            Return bUseFTPS
        End Get
        Set(value As Boolean)
            bUseFTPS = value
        End Set
    End Property
    Public Sub New(sSettings As String)
        ' Any exception is swallowed, such as Replace failing on a Nothing argument, and fields
        ' assigned before the failure keep their values.
        Try
            ' Turning CRLF into LF lets one split on LF handle both line-ending styles; empty
            ' lines become settings with an empty name and match no key.
            sSettings = sSettings.Replace(vbCr & vbLf, vbLf)
            Dim lSettings As List(Of String) = New List(Of String)(sSettings.Split(CType(vbLf, Char)))
            Dim cSetting As clsSetting
            ' Lines are applied in order, so a key that appears twice keeps the value from its
            ' last line.
            For i As Integer = 0 To lSettings.Count - 1
                cSetting = New clsSetting(lSettings(i))
                ' Names are compared upper-cased, so "url", "Url" and "URL" all set HostName;
                ' values arrive already trimmed by clsSetting.
                Select Case cSetting.Name.ToUpper
                    Case "URL"
                        HostName = cSetting.SettingValue
                    Case "USER"
                        UserName = cSetting.SettingValue
                    Case "PASSWORD"
                        Password = cSetting.SettingValue
                    Case "DLoadFolder".ToUpper
                        DownloadFolderName = cSetting.SettingValue
                    Case "ULoadFolder".ToUpper
                        UploadFolderName = cSetting.SettingValue
                    Case "PORT"
                        Try
                            ' CInt rounds decimal text, so "21.6" gives 22. Empty or
                            ' non-numeric text falls back to 21.
                            iPort = CInt(cSetting.SettingValue)
                        Catch ex As Exception
                            iPort = 21
                        End Try
                    Case "IP"
                        sIP = cSetting.SettingValue
                    Case "USEBINARY"
                        ' Only the text "true", in any case, turns a flag on; "yes", "1" or an
                        ' empty value leave it False, although clsSetting.ValueAsBoolean reads
                        ' "yes" and "1" as True.
                        Select Case cSetting.SettingValue.ToUpper
                            Case "TRUE"
                                bBinary = True
                            Case Else
                                bBinary = False
                        End Select
                    Case "PASSIVE"
                        Select Case cSetting.SettingValue.ToUpper
                            Case "TRUE"
                                bPassive = True
                            Case Else
                                bPassive = False
                        End Select
                    Case "KEEPALIVE"
                        Select Case cSetting.SettingValue.ToUpper
                            Case "TRUE"
                                bKeepAlive = True
                            Case Else
                                bKeepAlive = False
                        End Select
                    Case "FTPUSEROOT"
                        Select Case cSetting.SettingValue.ToUpper
                            Case "TRUE"
                                bUseRoot = True
                            Case Else
                                bUseRoot = False
                        End Select
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Leaves every field at its default so the caller can fill the properties one by one.
    ''' </summary>
    Public Sub New()
    End Sub
    Public ReadOnly Property HashBase() As String
        Get
            ' Values are appended in this fixed order with no separators, so reordering the calls
            ' changes the string for every configuration. Booleans add "True" or "False", Port
            ' adds its digits and Nothing strings add nothing. For example, HostName "h" and Port
            ' 21 with everything else empty or False give "hFalse21FalseFalseFalseFalseFalse".
            Dim sbHash As New System.Text.StringBuilder("")
            With Me
                sbHash.Append(.DownloadFolderName)
                sbHash.Append(.HostName)
                sbHash.Append(.IP)
                sbHash.Append(.KeepAlive.ToString)
                sbHash.Append(.Password)
                sbHash.Append(.Port)
                sbHash.Append(.UploadFolderName)
                sbHash.Append(.UseBinary.ToString)
                sbHash.Append(.UsePassive.ToString)
                sbHash.Append(.UserName)
                sbHash.Append(.UseRoot.ToString)
                sbHash.Append(.UseSecureFTP.ToString)
                sbHash.Append(.UseStream.ToString)
            End With
            Return sbHash.ToString
        End Get
    End Property
End Class
