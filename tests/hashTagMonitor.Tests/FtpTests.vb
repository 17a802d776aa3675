Imports System.IO
Imports libLicenseFTP

''' <summary>Runs against the local FTP server that tests/run.sh starts (FTP_TEST_SETTINGS, FTP_TEST_ROOT).</summary>
Public Class FtpTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own client, settings and
    ''' temp folder.
    ''' </summary>
    Private ReadOnly oClient As New clsFTPClient
    ''' <summary>
    ''' The folder the FTP server serves from; tests read it directly on disk to check what the
    ''' client wrote or removed.
    ''' </summary>
    Private ReadOnly sServerRoot As String = Environment.GetEnvironmentVariable("FTP_TEST_ROOT")
    Private ReadOnly sLocal As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N"))

    Public Sub New()
        ' Settings arrive as Name:Value text parsed by clsFTPSettings. The temp folder must exist
        ' before any test writes files into it.
        oClient.ClientSettings = New clsFTPSettings(Environment.GetEnvironmentVariable("FTP_TEST_SETTINGS"))
        Directory.CreateDirectory(sLocal)
    End Sub

    <Fact>
    Public Sub SettingsAreParsedByName()
        ' Keys match whatever their case, values are trimmed, and both CrLf and Lf end a line. A
        ' line with no colon is ignored, and the later USER replaces the earlier one. PORT 21.6
        ' rounds to 22, and PASSIVE:yes leaves passive off while True and true switch the other
        ' two flags on.
        Dim oSet As New clsFTPSettings("URL:ftp.example.com" & vbCrLf & "user: bob " & vbLf & "PORT:21.6" & vbLf & "USEBINARY:True" & vbLf & "PASSIVE:yes" & vbLf & "KEEPALIVE:true" & vbLf & "no colon here" & vbLf & "USER:carol")
        Assert.Equal("ftp.example.com", oSet.HostName)
        Assert.Equal("carol", oSet.UserName)
        Assert.Equal(22, oSet.Port)
        Assert.True(oSet.UseBinary)
        Assert.False(oSet.UsePassive)
        Assert.True(oSet.KeepAlive)
        ' A port that is not a number falls back to 21.
        Assert.Equal(21, New clsFTPSettings("PORT:abc").Port)
    End Sub

    <Fact>
    Public Sub SettingValuesAreTypedAndListsParsed()
        ' A value's type is inferred: a whole number is integer, a dot makes it decimal, yes
        ' counts as boolean, and a single bracketed item is still a string. A ^-joined bracket
        ' list takes the widest type among its items.
        Assert.Equal(clsSetting.SETTING_TYPE_INTEGER, New clsSetting("A:1").ValueType)
        Assert.Equal(clsSetting.SETTING_TYPE_DECIMAL, New clsSetting("A:2.5").ValueType)
        Assert.Equal(clsSetting.SETTING_TYPE_BOOLEAN, New clsSetting("A:yes").ValueType)
        Assert.Equal(clsSetting.SETTING_TYPE_STRING, New clsSetting("A:[5]").ValueType)
        Assert.Equal(clsSetting.SETTING_TYPE_INTEGER_LIST, New clsSetting("A:[1]^[2]").ValueType)
        Assert.Equal(clsSetting.SETTING_TYPE_DECIMAL_LIST, New clsSetting("A:[1]^[2.5]").ValueType)
        Assert.Equal(clsSetting.SETTING_TYPE_STRING_LIST, New clsSetting("A:[a]^[2]").ValueType)
        ' Items that are not integers are dropped and a repeated value is kept once, in first-seen
        ' order, so the list becomes 3, 1.
        Assert.Equal({3, 1}, New clsSetting("L:[3]^[x]^[3]^[1]").ValueAsIntegerList)
        Assert.Equal({"a", "b c"}, New clsSetting("L:[a]^[b c]").ValueAsStringList)
        ' ParseSettings upper-cases keys, skips blank lines and keeps the first of two keys that
        ' differ only by case, unlike clsFTPSettings. It splits only at the first colon, so the
        ' URL keeps its port. SettingsToBaseString writes the entries back with their original key
        ' case, joined by CrLf.
        Dim cParsed As Dictionary(Of String, clsSetting) = clsSetting.ParseSettings("Name:first" & vbCr & vbCr & "name:second" & vbLf & "URL:ftp://h:21")
        Assert.Equal("first", cParsed("NAME").SettingValue)
        Assert.Equal("ftp://h:21", cParsed("URL").SettingValue)
        Assert.Equal("Name:first" & vbCrLf & "URL:ftp://h:21", clsSetting.SettingsToBaseString(cParsed))
    End Sub

    <Fact>
    Public Sub DetailListingIsReadIntoFilesWithJoinedPaths()
        ' Lines follow the Unix ls -l style. The total line is skipped, the directory line is kept
        ' as an entry and file names may hold spaces. The given folder is normalised to a leading
        ' slash with no trailing one.
        Dim oDir As New clsFTPDirectory(New List(Of String) From {
            "-rw-r--r--   1 tester   tester       1234 Mar 03 10:15 report 2026.txt",
            "drwxr-xr-x   2 tester   tester       4096 Jan 05  2024 archive",
            "total 8"}, "pub/in/")
        Assert.Equal("/pub/in", oDir.Path)
        Assert.Equal("in", oDir.Name)
        Assert.Equal(2, oDir.Files.Count)
        With oDir.Files(0)
            Assert.Equal("report 2026.txt", .Filename)
            Assert.Equal("/pub/in/report 2026.txt", .FullName)
            Assert.Equal(1234L, .Size)
            Assert.Equal("-rw-r--r--", .Permission)
            ' An entry dated without a year takes the current year, while the dated-with-year form
            ' below carries no time and lands at midnight.
            Assert.Equal(New Date(Now.Year, 3, 3, 10, 15, 0), .FileDateTime)
        End With
        Assert.Equal(New Date(2024, 1, 5), oDir.Files(1).FileDateTime)
        ' Joining a name onto the root folder gives a single slash.
        Assert.Equal("/a.txt", New clsFTPDirectory(New List(Of String) From {"-rw-r--r-- 1 u g 5 Dec 15 02:43 a.txt"}, "/").Files(0).FullName)
    End Sub

    <Fact>
    Public Sub FilesGoUpAndComeBackAndAreRenamedAndDeleted()
        Dim sFile As String = Path.Combine(sLocal, "notes.txt")
        File.WriteAllText(sFile, "first line")
        Assert.True(oClient.Upload(sFile))
        Assert.Equal("first line", File.ReadAllText(Path.Combine(sServerRoot, "notes.txt")))
        Assert.Contains("notes.txt", oClient.ListDirectory())

        ' The size 10 is the length of the uploaded text, first line.
        Dim oEntry As clsFTPFileInfo = oClient.ListDirectoryDetail().Files.Single(Function(f) f.Filename = "notes.txt")
        Assert.Equal(10L, oEntry.Size)
        Dim sBack As String = Path.Combine(sLocal, "back.txt")
        Assert.True(oClient.Download(oEntry, sBack))
        Assert.Equal("first line", File.ReadAllText(sBack))
        ' Given only a remote name, Download returns the file's text instead of writing a local
        ' file.
        Assert.Equal("first line", oClient.Download("notes.txt"))
        ' An existing target without overwrite is left alone.
        File.WriteAllText(sBack, "kept")
        Assert.False(oClient.Download("notes.txt", sBack))
        Assert.Equal("kept", File.ReadAllText(sBack))
        ' With overwrite, a longer local file is replaced whole.
        File.WriteAllText(sBack, "a longer local text")
        Assert.True(oClient.Download("notes.txt", sBack, True))
        Assert.Equal("first line", File.ReadAllText(sBack))

        Assert.True(oClient.FtpRename("notes.txt", "renamed.txt"))
        Assert.True(File.Exists(Path.Combine(sServerRoot, "renamed.txt")))
        Assert.Equal(10L, oClient.GetFileSize("renamed.txt"))
        Assert.True(oClient.FtpDelete("renamed.txt"))
        Assert.False(oClient.FtpFileExists("renamed.txt"))
        ' After the delete, GetFileSize signals the missing file with -1.
        Assert.Equal(-1L, oClient.GetFileSize("renamed.txt"))

        ' The upload's own binary and passive flags hold over the client's ASCII, active modes.
        File.WriteAllText(sFile, "a" & vbCrLf & "b")
        oClient.UseBinary = False
        oClient.UsePassive = False
        Assert.True(oClient.Upload(sFile, "lines.txt"))
        Assert.Equal("a" & vbCrLf & "b", File.ReadAllText(Path.Combine(sServerRoot, "lines.txt")))
    End Sub

    <Fact>
    Public Sub FoldersAreMadeEnteredAndRemoved()
        Assert.True(oClient.FtpCreateDirectory("inbox"))
        Assert.True(Directory.Exists(Path.Combine(sServerRoot, "inbox")))
        Assert.Equal("inbox", oClient.SetCurrentFolder("inbox"))
        ' CurrentDirectory keeps a trailing slash, while the folder object's Path does not.
        Assert.Equal("/inbox/", oClient.CurrentDirectory)
        Assert.Equal("/inbox", oClient.CurrentFolder.Path)
        Dim sFile As String = Path.Combine(sLocal, "in.txt")
        File.WriteAllText(sFile, "x")
        ' An empty remote folder argument uploads into the current folder, so the file lands
        ' inside inbox on the server.
        Assert.True(oClient.Upload(New FileInfo(sFile), "", "in.txt"))
        Assert.True(File.Exists(Path.Combine(sServerRoot, "inbox", "in.txt")))
        Dim oListed As clsFTPDirectory = oClient.ListDirectoryDetail()
        Assert.Equal("/inbox", oListed.Path)
        Assert.Equal("/inbox/in.txt", oListed.Files.Single.FullName)
        Dim sBack As String = Path.Combine(sLocal, "back.txt")
        Assert.True(oClient.Download(oListed.Files.Single, sBack, True))
        Assert.Equal("x", File.ReadAllText(sBack))
        ' The file is deleted first so the folder is empty when it is removed.
        Assert.True(oClient.FtpDelete("in.txt"))
        Assert.True(oClient.FtpDeleteDirectory("inbox"))
        Assert.False(Directory.Exists(Path.Combine(sServerRoot, "inbox")))
    End Sub

End Class
