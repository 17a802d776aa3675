Imports CommonLibrary

Public Class CommonLibraryTests

    <Fact>
    Public Sub ProcMessageKeepsOnlyKnownCodesAndNamesThem()
        ' Construction maps the operation and status codes to display names. Assigning 42
        ' afterwards stores an unknown operation as PROC_OTHER. Status 1 is not a known code, so
        ' it only earns the n/a title.
        Dim oMsg As New procMessage(procMessage.PROC_FTP, procMessage.PROC_STAT_ERRORS, "2 files skipped")
        Assert.Equal("FTP Read", oMsg.OperationName)
        Assert.Equal("Completed With Errors", oMsg.StatusTitle)
        oMsg.Operation = 42
        oMsg.ProcessingStatus = 1
        Assert.Equal(procMessage.PROC_OTHER, oMsg.Operation)
        Assert.Equal("Other", oMsg.OperationName)
        Assert.Equal("n/a", oMsg.StatusTitle)
    End Sub

    <Fact>
    Public Sub ProcMessageTooltipLeavesOutUnsetDateAndEmptyMessage()
        ' The tooltip is the operation name, then a space and the date only when a date was
        ' passed, then CrLf and the message. A Nothing message empties the whole tooltip even when
        ' a date is set.
        Assert.Equal("Stock Update" & vbCrLf & "done", New procMessage(procMessage.PROC_STOCK_UPDATE, procMessage.PROC_STAT_OK, "done").TTipMessage)
        Dim dtWhen As New Date(2026, 12, 1, 10, 30, 0)
        Assert.Equal("Copy Files " & dtWhen.ToString & vbCrLf & "ok", New procMessage(procMessage.PROC_FLE_COPY, procMessage.PROC_STAT_OK, "ok", dtWhen).TTipMessage)
        Assert.Equal("", New procMessage(procMessage.PROC_FTP, procMessage.PROC_STAT_OK, Nothing, dtWhen).TTipMessage)
    End Sub

    <Fact>
    Public Sub HashStringIsStableHexPerText()
        Assert.Equal(modCommon.HashString("#vbnet"), modCommon.HashString("#vbnet"))
        ' Hashing is case-sensitive, and even empty text yields 32 lowercase hex digits.
        Assert.NotEqual(modCommon.HashString("#vbnet"), modCommon.HashString("#VBNET"))
        Assert.Matches("^[0-9a-f]{32}$", modCommon.HashString(""))
    End Sub

    <Fact>
    Public Sub RegistryKeyIsCreatedThenFound()
        ' A new GUID on every run keeps the first RegKeyExists from seeing a key made by an
        ' earlier run.
        Dim sKey As String = "SOFTWARE\\TestKeys\\" & Guid.NewGuid.ToString("N")
        Assert.False(modCommon.RegKeyExists(modCommon.numHK.HKEY_CURRENT_USER, sKey, True))
        Assert.True(modCommon.RegKeyCreate(modCommon.numHK.HKEY_CURRENT_USER, sKey, True))
        Assert.True(modCommon.RegKeyExists(modCommon.numHK.HKEY_CURRENT_USER, sKey, True))
    End Sub

End Class
