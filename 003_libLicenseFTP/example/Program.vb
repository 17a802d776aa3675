' Example of libLicenseFTP: reads a settings text, uploads a file, lists the folder in detail,
' downloads the file back, renames it and deletes it.
' Usage: mono FtpExample.exe SETTINGS_FILE   (lines such as URL:127.0.0.1:2121, USER:, PASSWORD:)
Imports libLicenseFTP

Module Program
    Sub Main(ByVal args As String())
        Dim oClient As New clsFTPClient
        oClient.ClientSettings = New clsFTPSettings(IO.File.ReadAllText(args(0)))
        Console.WriteLine("Host: " & oClient.HostName & " as " & oClient.UserName)

        Dim sLocal As String = IO.Path.Combine(IO.Path.GetTempPath, "ftp-example.txt")
        IO.File.WriteAllText(sLocal, "Hello from libLicenseFTP at " & Now.ToString)
        Console.WriteLine("Upload ftp-example.txt: " & oClient.Upload(sLocal))

        For Each oFile As clsFTPFileInfo In oClient.ListDirectoryDetail().Files
            Console.WriteLine(String.Format("  {0} {1,8} {2:yyyy-MM-dd HH:mm} {3}", oFile.Permission, oFile.Size, oFile.FileDateTime, oFile.FullName))
        Next

        Dim sBack As String = sLocal & ".back"
        IO.File.Delete(sBack)
        Console.WriteLine("Download: " & oClient.Download("ftp-example.txt", sBack) & " -> " & IO.File.ReadAllText(sBack))
        Console.WriteLine("Rename to ftp-renamed.txt: " & oClient.FtpRename("ftp-example.txt", "ftp-renamed.txt"))
        Console.WriteLine("Size of ftp-renamed.txt: " & oClient.GetFileSize("ftp-renamed.txt"))
        Console.WriteLine("Delete: " & oClient.FtpDelete("ftp-renamed.txt"))
        Console.WriteLine("Left on the server: " & String.Join(", ", oClient.ListDirectory()))
    End Sub
End Module
