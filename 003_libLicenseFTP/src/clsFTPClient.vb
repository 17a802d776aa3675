' Wraps FtpWebRequest so one client can list, upload, download, delete, rename and create or
' remove files and folders on a single FTP host. Each operation builds a URI from HostName plus a
' path resolved against CurrentDirectory or from the root, gets a request from GetRequest with
' credentials, copies the passive, binary and keep-alive modes onto it and sets its Method.
' GetDirectory records the listed folder in sLastDirectory, and ListDirectoryDetail passes it on
' with the listing it builds. Most operations turn failures into False, -1, an empty result or a
' message box; FtpRename passes exceptions on to the caller.
Imports System.IO
Imports System.Net
Public Class clsFTPClient
    ''' <summary>
    ''' Created empty on first read of ProcessingMessages, so callers never get Nothing unless they
    ''' assign it.
    ''' </summary>
    Private cMsgs As Dictionary(Of Integer, CommonLibrary.procMessage)
    Public Property ProcessingMessages() As Dictionary(Of Integer, CommonLibrary.procMessage)
        Get
            If IsNothing(cMsgs) Then
                cMsgs = New Dictionary(Of Integer, CommonLibrary.procMessage)
            End If
            Return cMsgs
        End Get
        Set(ByVal value As Dictionary(Of Integer, CommonLibrary.procMessage))
            cMsgs = value
        End Set
    End Property
    ''' <summary>
    ''' A settings object read before any assignment is a new default one and does not change the
    ''' client's own host, user or modes.
    ''' </summary>
    Private oSettings As clsFTPSettings
    Public Property ClientSettings() As clsFTPSettings
        Get
            If IsNothing(oSettings) Then
                oSettings = New clsFTPSettings()
            End If
            Return oSettings
        End Get
        Set(ByVal value As clsFTPSettings)
            oSettings = value
            ' The settings values are copied into the client once, at assignment, so later
            ' requests use these copies and not the settings object.
            With Me
                .HostName = oSettings.HostName
                .bKeepAlive = oSettings.KeepAlive
                .bBinary = oSettings.UseBinary
                .bPassive = oSettings.UsePassive
                .Password = oSettings.Password
                .UserName = oSettings.UserName
            End With
        End Set
    End Property
    ''' <summary>
    ''' Always kept with a leading slash by the setter; the getter adds the trailing one.
    ''' </summary>
    Private sCurDir As String = "/"
    ''' <summary>
    ''' Set by GetDirectory to the folder of the last listing request, in "/name" form, and handed
    ''' to clsFTPDirectory by ListDirectoryDetail.
    ''' </summary>
    Private sLastDirectory As String = ""
    Public Property CurrentDirectory() As String
        Get
            ' The trailing slash lets callers append a bare file name: "/pub" is returned as
            ' "/pub/", so "/pub/" & "a.txt" gives "/pub/a.txt".
            Return sCurDir & IIf(sCurDir.EndsWith("/"), "", "/")
        End Get
        Set(ByVal value As String)
            If value.StartsWith("/") = False Then
                value = "/" & value
            End If
            ' "pub/data" becomes "/pub/data"; a doubled slash such as "/pub//data" is collapsed to
            ' "/pub/data".
            sCurDir = value.Replace("//", "/")
        End Set
    End Property
    ''' <summary>
    ''' Filled by SetCurrentFolder from a detailed listing; Nothing until that method first runs.
    ''' </summary>
    Private oCurFolder As clsFTPDirectory
    Public ReadOnly Property CurrentFolder() As clsFTPDirectory
        Get
            Return oCurFolder
        End Get
    End Property
    Private sHostName As String
    Public Property HostName() As String
        Get
            If sHostName.StartsWith("ftp://") = True Then
                Return sHostName
            End If
            Return "ftp://" & sHostName
        End Get
        Set(ByVal value As String)
            sHostName = value
        End Set
    End Property
    Private sUserName As String
    Public Property UserName() As String
        Get
            ' The stored name is trimmed in place, so it must be assigned first (an empty string
            ' is enough); a blank name logs in as "anonymous".
            sUserName = sUserName.Trim
            Return IIf(sUserName = "", "anonymous", sUserName)
        End Get
        Set(ByVal value As String)
            sUserName = value
        End Set
    End Property
    Private sPwd As String
    Public Property Password() As String
        Get
            Return sPwd
        End Get
        Set(ByVal value As String)
            sPwd = value
        End Set
    End Property

    Protected bPassive As Boolean = False
    'UseBinary = false means to use ASCII mode
    Protected bBinary As Boolean = False
    Protected bKeepAlive As Boolean = False
    Public Property UsePassive() As Boolean
        Get
            Return bPassive
        End Get
        Set(ByVal value As Boolean)
            bPassive = value
        End Set
    End Property
    Public Property UseBinary() As Boolean
        Get
            Return bBinary
        End Get
        Set(ByVal value As Boolean)
            bBinary = value
        End Set
    End Property
    Public Property KeepAlive() As Boolean
        Get
            Return bKeepAlive
        End Get
        Set(ByVal value As Boolean)
            bKeepAlive = value
        End Set
    End Property
    ''' <summary>
    ''' Sends NLST for the given folder, or the current one when sRoot is empty, and returns one
    ''' entry per line of the reply; any failure yields an empty list.
    ''' </summary>
    Public Function ListDirectory(Optional ByVal sRoot As String = "") As List(Of String)
        Try
            ' GetDirectory also records the folder in sLastDirectory as a side effect.
            Dim ftpRequest As System.Net.FtpWebRequest = GetRequest(GetDirectory(sRoot))
            ftpRequest.UsePassive = bPassive
            ftpRequest.UseBinary = bBinary
            ftpRequest.KeepAlive = bKeepAlive
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.ListDirectory

            Dim lContent As List(Of String)
            Dim sSource As String = GetStringResponse(ftpRequest)
            ' CRLF, bare LF and trailing breaks are all reduced to single CRs before splitting:
            ' "a.txt\r\nb.txt\r\n" becomes "a.txt\rb.txt" and then two entries. An empty reply
            ' gives a list with one empty string.
            sSource = sSource.Replace(vbCrLf, vbCr).TrimEnd(vbCr)
            sSource = sSource.Replace(vbLf, vbCr).TrimEnd(vbCr)
            lContent = New List(Of String)
            lContent.AddRange(sSource.Split(vbCr))
            Return lContent
        Catch ex As Exception
            Dim lRet As New List(Of String)
            Return lRet
        End Try
    End Function
    ''' <summary>
    ''' Sends LIST and hands the reply lines to clsFTPDirectory; on any failure a default
    ''' clsFTPDirectory is returned instead of an exception.
    ''' </summary>
    Public Function ListDirectoryDetail(Optional ByVal sFolder As String = "") As clsFTPDirectory
        Try
            ' This call must come before the clsFTPDirectory is built, since it sets the
            ' sLastDirectory passed to it below.
            Dim ftpRequest As System.Net.FtpWebRequest = GetRequest(GetDirectory(sFolder))
            ftpRequest.UsePassive = bPassive
            ftpRequest.UseBinary = bBinary
            ftpRequest.KeepAlive = bKeepAlive
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.ListDirectoryDetails

            Dim lContent As List(Of String)
            Dim sSource As String = GetStringResponse(ftpRequest)
            sSource = sSource.Replace(vbCrLf, vbCr).TrimEnd(vbCr)
            ' Breaks are turned into LF here, the opposite direction from ListDirectory, and the
            ' whole text is trimmed so leading and trailing blank lines are dropped.
            sSource = sSource.Replace(ControlChars.Cr, ControlChars.Lf).Trim
            lContent = New List(Of String)(sSource.Split(vbLf))
            Return New clsFTPDirectory(lContent, sLastDirectory)
        Catch ex As Exception
            Return New clsFTPDirectory
        End Try
    End Function

    ''' <summary>
    ''' Local file path in, remote name out; the result is False for a missing file (after a message
    ''' box) or a failed transfer.
    ''' </summary>
    Public Function Upload(ByVal sSourceFile As String, ByVal sTargetFile As String, Optional ByVal bBinary As Boolean = True, Optional ByVal bPassive As Boolean = True, Optional ByVal sRenamePath As String = "") As Boolean
        Dim bWasBinary As Boolean = Me.bBinary, bWasPassive As Boolean = Me.bPassive
        Try
            If Not File.Exists(sSourceFile) Then
                Throw New ApplicationException("File " & sSourceFile & " not found")
            End If
            Dim fiTarget As New FileInfo(sSourceFile)
            ' The flags hold for this transfer only; the client's own modes come back after it.
            Me.bBinary = bBinary : Me.bPassive = bPassive
            ' The remote name goes in as sTargetFile and is resolved against CurrentDirectory by
            ' the FileInfo overload.
            Return Upload(fiTarget, "", sTargetFile, sRenamePath)
        Catch ex As Exception
            ' No Return runs on this path, so the function yields the Boolean default, False.
            MsgBox(ex.Message)
        Finally
            Me.bBinary = bWasBinary : Me.bPassive = bWasPassive
        End Try

    End Function
    ''' <summary>
    ''' Uploads a local file under its own name into CurrentDirectory; any failure, including a
    ''' missing file, ends in False.
    ''' </summary>
    Public Function Upload(ByVal sFilePath As String) As Boolean

        Try
            If sFilePath.Length = 0 OrElse Not File.Exists(sFilePath) Then
                Throw New ArgumentException("Invalid File Path Specified (184).")
            End If

            Dim sTempTargetFile As String = System.IO.Path.GetFileName(sFilePath)
            Dim sTargetFile As String = Me.CurrentDirectory & "/" & sTempTargetFile
            Dim fsInfo As New FileInfo(sFilePath)

            Dim bStatus As Boolean = False
            Dim sTargetUri As String = Me.HostName & sTargetFile.Replace("//", "/")
            Dim ftpRequest As FtpWebRequest = GetRequest(sTargetUri)

            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile

            ' The size is sent ahead so the server knows the expected length of the upload.
            ftpRequest.ContentLength = fsInfo.Length

            Const iBufSize As Integer = 2048
            Dim arBuf As Byte() = New Byte(iBufSize - 1) {}
            Dim iBytes As Integer = 0

            Using fsTarget As System.IO.FileStream = fsInfo.OpenRead
                Try

                    Using strmTarget As Stream = ftpRequest.GetRequestStream
                        ' Copies in 2048-byte chunks and stops after the first read shorter than
                        ' the buffer; a file of exactly 4096 bytes reads 2048, 2048, then 0,
                        ' writing an empty final chunk.
                        Do
                            iBytes = fsTarget.Read(arBuf, 0, iBufSize)
                            strmTarget.Write(arBuf, 0, iBytes)
                        Loop While iBytes >= iBufSize
                        strmTarget.Flush()
                        strmTarget.Close()
                        strmTarget.Dispose()
                    End Using
                    ftpRequest = Nothing
                    bStatus = True

                Catch webEx As WebException
                    ' If the exception has no response this line itself throws, and the outer
                    ' Catch returns False, so both paths give False.
                    Dim sRet As String = CType(webEx.Response, FtpWebResponse).StatusDescription
                    bStatus = False
                Finally
                    fsTarget.Close()
                    fsTarget.Dispose()
                End Try
            End Using

            Return bStatus
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' The target name is resolved against CurrentDirectory, as in the single-argument overload; an
    ''' empty name takes the local file's. A local file that can't be opened ends in False through
    ''' the outer Catch.
    ''' </summary>
    Public Function Upload(ByVal tFInfo As FileInfo, Optional ByVal sTargetFolder As String = "", Optional ByVal sTargetFile As String = "", Optional ByVal sRenPath As String = "") As Boolean
        Try

            ' An empty target name takes the local file's name, so "C:\x\lic.dat" uploads as
            ' "lic.dat" into CurrentDirectory.
            If sTargetFile = "" Then sTargetFile = tFInfo.Name
            ' As in the single-argument overload, the doubled slash from CurrentDirectory's
            ' trailing "/" is collapsed when the URI is built.
            Dim sActTargetFile As String = Me.CurrentDirectory & "/" & sTargetFile
            Dim bStatus As Boolean = False
            Dim sTargetUri As String = Me.HostName & sActTargetFile.Replace("//", "/")

            Dim ftpRequest As FtpWebRequest = GetRequest(sTargetUri)

            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile

            ftpRequest.ContentLength = tFInfo.Length

            Const iBufSize As Integer = 2048
            Dim arBuf As Byte() = New Byte(iBufSize - 1) {}
            Dim iBytes As Integer = 0

            ' Same chunked copy as the single-argument overload: it stops at the first short read,
            ' and a WebException gives False.
            Using fsTarget As System.IO.FileStream = tFInfo.OpenRead
                Try

                    Using strmTarget As Stream = ftpRequest.GetRequestStream
                        Do
                            iBytes = fsTarget.Read(arBuf, 0, iBufSize)
                            strmTarget.Write(arBuf, 0, iBytes)
                        Loop While iBytes >= iBufSize
                        strmTarget.Flush()
                        strmTarget.Close()
                        strmTarget.Dispose()
                    End Using
                    ftpRequest = Nothing
                    bStatus = True

                Catch webEx As WebException
                    Dim sRet As String = CType(webEx.Response, FtpWebResponse).StatusDescription
                    bStatus = False
                Finally
                    fsTarget.Close()
                    fsTarget.Dispose()
                End Try
            End Using

            Return bStatus
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Convenience overloads: a target path is wrapped in a FileInfo, and an FTP file entry is
    ''' downloaded by its FullName.
    ''' </summary>
    Public Function Download(ByVal sSourceFName As String, ByVal sTargetPath As String, Optional ByVal bOverwrite As Boolean = False) As Boolean
        Dim ftTarget As New FileInfo(sTargetPath)

        Return Download(sSourceFName, ftTarget, bOverwrite)
    End Function
    Public Function Download(ByVal ftpFile As clsFTPFileInfo, ByVal sTargetPath As String, Optional ByVal bOverwrite As Boolean = False) As Boolean
        Return Download(ftpFile.FullName, sTargetPath, bOverwrite)
    End Function
    Public Function Download(ByVal ftpFile As clsFTPFileInfo, ByVal fiTargetFile As FileInfo, Optional ByVal bOverwrite As Boolean = False) As Boolean
        Return Download(ftpFile.FullName, fiTargetFile, bOverwrite)
    End Function

    ''' <summary>
    ''' Reads a whole remote file into a string with a StreamReader, so it is meant for text
    ''' content. A blank name or a request failure returns "" silently; a read failure also shows a
    ''' message box.
    ''' </summary>
    Public Function Download(ByVal sSourceFileName As String) As String
        Try
            Dim sActFilePath As String = ""
            Dim ftpRequest As FtpWebRequest
            Dim sSource As String

            If sSourceFileName.Trim = "" Then
                Throw New ArgumentException("Source file not specified (243)")
            End If
            ' A name containing "/" is taken from the server root ("keys/lic.txt" becomes
            ' "/keys/lic.txt"); a bare name joins CurrentDirectory ("lic.txt" with "/keys/"
            ' becomes "/keys/lic.txt").
            If sSourceFileName.Contains("/") = True Then
                sActFilePath = AdjustDir(sSourceFileName)
            Else
                sActFilePath = Me.CurrentDirectory & sSourceFileName
            End If

            Dim sURI As String = Me.HostName & sActFilePath
            ftpRequest = GetRequest(sURI)
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.DownloadFile


            Using response As FtpWebResponse = ftpRequest.GetResponse
                Using strm As Stream = response.GetResponseStream

                    Try
                        Dim strmReader As New StreamReader(strm)
                        sSource = strmReader.ReadToEnd
                        strmReader.Dispose()
                        strm.Close()
                    Catch ex As Exception
                        MsgBox("File Download Failed - " & ex.Message)
                        Return ""
                    End Try

                End Using
            End Using
            Return sSource.ToString

        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Copies a remote file to a local one; an existing target without bOverwrite ends in False
    ''' before any network traffic, through the outer Catch.
    ''' </summary>
    Public Function Download(ByVal sSourceFileName As String, ByVal fiTargetFile As FileInfo, Optional ByVal bOverwrite As Boolean = False) As Boolean

        Try

            If fiTargetFile.Exists And Not bOverwrite Then
                Throw New ApplicationException("Target file already exists")

            End If

            Dim sActFilePath As String = ""

            If sSourceFileName.Trim = "" Then
                Throw New ApplicationException("Target file not specified")
            End If

            ' Same resolution as GetFullPath: a name containing a slash is rooted, and a bare name
            ' goes under CurrentDirectory.
            If sSourceFileName.Contains("/") = True Then
                sActFilePath = AdjustDir(sSourceFileName)
            Else
                sActFilePath = Me.CurrentDirectory & sSourceFileName
            End If
            Dim sURI As String = Me.HostName & sActFilePath
            Dim ftpRequest As FtpWebRequest = GetRequest(sURI)

            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.DownloadFile

            Using response As FtpWebResponse = ftpRequest.GetResponse
                Using strmResponse As Stream = response.GetResponseStream
                    ' Create makes the local file, or truncates an existing one, before any data
                    ' arrives; if the copy fails it stays on disk with whatever was written.
                    Using strmTarget As FileStream = fiTargetFile.Create
                        Try
                            Const iBufSize As Integer = 2048
                            Dim arBuf As Byte() = New Byte(iBufSize - 1) {}
                            Dim iBytes As Integer = 0
                            ' Unlike the upload loops, this one runs until Read returns 0, so a
                            ' short network read does not end the copy early.
                            Do
                                iBytes = strmResponse.Read(arBuf, 0, arBuf.Length)
                                strmTarget.Write(arBuf, 0, iBytes)
                            Loop While iBytes <> 0

                            strmResponse.Close()
                            strmTarget.Flush()
                            strmTarget.Close()
                            strmTarget.Dispose()
                        Catch ex As Exception
                            strmTarget.Close()
                            strmTarget.Dispose()
                            MsgBox("File Download Failed - " & ex.Message)
                            Return False
                        End Try
                    End Using

                    strmResponse.Flush()
                    strmResponse.Close()
                    strmResponse.Dispose()
                End Using
                response.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Resolves the name as GetFullPath does (rooted if it contains "/", otherwise under
    ''' CurrentDirectory) and deletes it; any failure gives False.
    ''' </summary>
    Public Function FtpDelete(ByVal sFileName As String) As Boolean
        Try
            Dim seFull As String = GetFullPath(sFileName)
            Dim sURI As String = Me.HostName & seFull
            Return FtpDeleteByUri(sURI)
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function FtpDeleteByUri(ByVal sURI As String) As Boolean
        Try

            Dim ftpRequest As FtpWebRequest = GetRequest(sURI)
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.DeleteFile
            Dim sRet As String = GetStringResponse(ftpRequest)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Existence is tested by asking for the file size.
    ''' </summary>
    Public Function FtpFileExists(ByVal sFileName As String) As Boolean
        Try

            Dim lFileSize As Long = GetFileSize(sFileName)
            ' GetFileSize turns every failure into -1, so a missing file, a refused login and an
            ' unreachable host all come back as False here.
            Return lFileSize >= 0

        Catch ex As Exception
            If TypeOf (ex) Is WebException Then

                If ex.Message.Contains("550") Then
                    Return False
                Else
                    Throw ex
                End If
            Else
                Throw ex
            End If
        End Try

    End Function
    ''' <summary>
    ''' Sends SIZE and returns the length the server reports; any failure, including a missing file,
    ''' gives -1.
    ''' </summary>
    Public Function GetFileSize(ByVal sFileName As String) As Long
        Try
            Dim sActFilePath As String
            If sFileName.Contains("/") = True Then
                sActFilePath = AdjustDir(sFileName)
            Else
                sActFilePath = Me.CurrentDirectory & sFileName
            End If

            Dim sURI As String = Me.HostName & sActFilePath
            Dim ftpRequest As FtpWebRequest = GetRequest(sURI)
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.GetFileSize
            Using ftpResponse As FtpWebResponse = ftpRequest.GetResponse
                Return ftpResponse.ContentLength
            End Using
        Catch ex As Exception
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Renames a file after three checks in order: the source exists, the names differ, and the
    ''' target does not exist yet. Unlike most methods here, failures reach the caller as
    ''' exceptions.
    ''' </summary>
    Public Function FtpRename(ByVal sOldName As String, ByVal sNewName As String) As Boolean
        Try
            Dim sActOldName As String = GetFullPath(sOldName)
            Dim sActNewName As String = GetFullPath(sNewName)

            ' Both names are already full "/..." paths, so GetFileSize leaves them unchanged.
            ' Since FtpFileExists is False on any failure, an unreachable server also ends in
            ' FileNotFoundException.
            If FtpFileExists(sActOldName) = False Then
                Throw New System.IO.FileNotFoundException("File " & sActOldName & " not found")
            End If
            ' The comparison is an exact, case-sensitive string match of the resolved paths.
            If sActNewName = sActOldName Then
                Throw New ApplicationException("Source and target are the same")

            End If
            If FtpFileExists(sActNewName) Then
                Throw New ApplicationException("Target file " & sActNewName & " already exists")

            End If
            Dim sURI As String = Me.HostName & sActOldName
            Dim ftpRequest As FtpWebRequest = GetRequest(sURI)
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.Rename
            ' RenameTo gets the full resolved path, so "b.txt" with CurrentDirectory "/in/"
            ' renames into "/in/b.txt".
            ftpRequest.RenameTo = sActNewName
            Dim sRet As String = GetStringResponse(ftpRequest)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' The folder is resolved from the server root, not from CurrentDirectory: "new" becomes
    ''' "/new". Any failure gives False.
    ''' </summary>
    Public Function FtpCreateDirectory(ByVal sFolderPath As String) As Boolean
        Try
            Dim sURI As String = Me.HostName & AdjustDir(sFolderPath)
            Dim ftpRequest As FtpWebRequest = GetRequest(sURI)
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.MakeDirectory
            Dim sRet As String = GetStringResponse(ftpRequest)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Removes a folder by a root-based path, like FtpCreateDirectory; any failure gives False.
    ''' </summary>
    Public Function FtpDeleteDirectory(ByVal sFolderPath As String) As Boolean
        Try

            Dim sURI As String = Me.HostName & AdjustDir(sFolderPath)
            Dim ftpRequest As FtpWebRequest = GetRequest(sURI)
            ftpRequest.UsePassive = Me.UsePassive
            ftpRequest.UseBinary = Me.UseBinary
            ftpRequest.KeepAlive = Me.KeepAlive
            ftpRequest.Method = WebRequestMethods.Ftp.RemoveDirectory

            Dim sRet As String = GetStringResponse(ftpRequest)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Every operation gets its request here, so credentials are taken from UserName and Password
    ''' at the moment of each call.
    ''' </summary>
    Private Function GetRequest(ByVal sURI As String) As FtpWebRequest
        Try
            ' The URI must use the ftp scheme for the result to be an FtpWebRequest.
            Dim ftpRequest As FtpWebRequest = WebRequest.Create(sURI)
            ftpRequest.Credentials = GetCredentials()
            ftpRequest.KeepAlive = Me.KeepAlive
            Return ftpRequest
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' A blank user name yields "anonymous" through the UserName getter.
    ''' </summary>
    Private Function GetCredentials() As ICredentials
        Return New NetworkCredential(Me.UserName, Me.Password)
    End Function
    ''' <summary>
    ''' "a.txt" with CurrentDirectory "/in/" gives "/in/a.txt"; "out/a.txt" gives "/out/a.txt".
    ''' </summary>
    Private Function GetFullPath(ByVal sFile As String) As String
        If sFile.Contains("/") Then
            Return AdjustDir(sFile)
        End If
        Return Me.CurrentDirectory & sFile
    End Function
    ''' <summary>
    ''' Lists the folder in detail, makes its Path the current directory and returns its Name; on a
    ''' failure the caller gets "".
    ''' </summary>
    Public Function SetCurrentFolder(ByVal sFoldName As String) As String
        Try
            If oCurFolder Is Nothing Then
                oCurFolder = New clsFTPDirectory(sFoldName)
            End If
            ' The result replaces the object just created above, and oCurFolder is set before
            ' CurrentDirectory, so a failed listing still leaves a folder object behind.
            Me.oCurFolder = Me.ListDirectoryDetail(sFoldName)

            ' The folder's Path passes through the CurrentDirectory setter, which adds a leading
            ' slash and collapses doubled slashes.
            Me.CurrentDirectory = oCurFolder.Path
            Return oCurFolder.Name
        Catch ex As Exception

            Return ""
        End Try
    End Function
    ''' <summary>
    ''' "pub/a.txt" becomes "/pub/a.txt"; a path already starting with "/" is returned unchanged.
    ''' </summary>
    Private Function AdjustDir(ByVal sPath As String) As String
        Return IIf(sPath.StartsWith("/"), "", "/") & sPath
    End Function
    Private Function GetDirectory(Optional ByVal sFolder As String = "") As String
        Try
            Dim sRet As String = ""

            If sFolder = "" Then
                sRet = Me.HostName & Me.CurrentDirectory
                ' This side effect is what lets ListDirectoryDetail tell clsFTPDirectory which
                ' folder the lines belong to.
                sLastDirectory = Me.CurrentDirectory
            Else
                If sFolder.StartsWith("/") = False Then
                    sFolder = "/" & sFolder
                End If
                sRet = Me.HostName & sFolder
                sLastDirectory = sFolder
            End If

            Return sRet
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Runs the request and returns the whole reply body as text; failures reach the caller, which
    ''' decides whether to swallow them.
    ''' </summary>
    Private Function GetStringResponse(ByVal ftpRequest As FtpWebRequest) As String
        Try
            Dim sSource As String = ""
            Using ftpResponse As FtpWebResponse = ftpRequest.GetResponse
                Dim lSize As Long = ftpResponse.ContentLength
                Using strmResponse As Stream = ftpResponse.GetResponseStream
                    Using strmReader As New StreamReader(strmResponse)
                        sSource = strmReader.ReadToEnd
                        strmReader.Close()
                    End Using
                    strmResponse.Close()
                End Using
                ftpResponse.Close()
            End Using
            Return sSource
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the reported content length, or 0 on failure, unlike GetFileSize, which returns -1.
    ''' </summary>
    Private Function GetSize(ByVal ftpRequest As FtpWebRequest) As Long
        Try
            Dim lSize As Long
            Using ftpResponse As FtpWebResponse = ftpRequest.GetResponse
                lSize = ftpResponse.ContentLength
                ftpResponse.Close()
            End Using
            Return lSize
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Host, user and password are left unassigned here, so they must be set before the first
    ''' request.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' The user name is left unassigned, so UserName must still be set (an empty string means
    ''' anonymous) before a request.
    ''' </summary>
    Public Sub New(ByVal sNHostName As String)
        sHostName = sNHostName
    End Sub
    Public Sub New(ByVal sNHostName As String, ByVal sNUserName As String, ByVal sNPassword As String)
        sHostName = sNHostName
        sUserName = sNUserName
        sPwd = sNPassword

    End Sub
End Class
