' Example of CommonLibrary: status messages, a hash, and a registry key.
' Usage: mono CommonExample.exe
Imports CommonLibrary

Module Program
    Sub Main()
        Dim oMsg As New procMessage(procMessage.PROC_FTP, procMessage.PROC_STAT_ERRORS, "2 of 10 files failed", Now)
        Console.WriteLine(oMsg.OperationName & " / " & oMsg.StatusTitle)
        Console.WriteLine(oMsg.TTipMessage)
        Dim oOther As New procMessage(99, 7, "unknown codes")
        Console.WriteLine(oOther.OperationName & " / " & oOther.StatusTitle)

        ' HashString prints the 32-character lower-case hex MD5 of the UTF-8 bytes, so every run
        ' prints the same value.
        Console.WriteLine("Hash of '#vbnet': " & modCommon.HashString("#vbnet"))
        Dim sKey As String = "SOFTWARE\\CommonExample"
        ' The key is checked, created, then checked again in the 64-bit view. CreateSubKey also
        ' opens a key that already exists, and both helpers print False on any exception.
        Console.WriteLine("Key exists: " & modCommon.RegKeyExists(modCommon.numHK.HKEY_CURRENT_USER, sKey, True))
        Console.WriteLine("Key created: " & modCommon.RegKeyCreate(modCommon.numHK.HKEY_CURRENT_USER, sKey, True))
        Console.WriteLine("Key exists: " & modCommon.RegKeyExists(modCommon.numHK.HKEY_CURRENT_USER, sKey, True))
    End Sub
End Module
