Imports hashTag_Monitor

Public Class MainWindowTests

    Public Sub New()
        ' Each test starts from freshly prepared data.
        NewData()
    End Sub

    <Fact>
    Public Sub StartIsLockedAndSecondStartShowsRegistrationDialog()
        ' Removing the program's registry root, with no error if it is absent, makes the start see
        ' no stored licence.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(hTagMonitor.sRegKeyRoot, False)
        Dim frm As hTagMonitor = StartApp(False)
        Assert.Equal("Invalid License Level (323)(463)", UI(Function() frm.sbarExMsg.Text))
        ' Without a licence the sign-in, tweet and add-user controls stay disabled, yet tweet
        ' panels are still built.
        Assert.False(UI(Function() frm.picAuthenticate.Enabled OrElse frm.cmdTweet.Enabled OrElse frm.picAddUsers.Enabled))
        Assert.True(UI(Function() frm.TweetPanels.Count) > 0)

        Dim sMessage As String = ""
        ' The handler is registered before the second start, which raises the licence warning. It
        ' reads the warning text and closes the dialog so the start can finish.
        Answer("fLicWarn", Sub(d)
                               sMessage = CType(d, fLicWarn).lbMessage.Text
                               d.Close()
                           End Sub)
        frm = StartApp(False)
        Assert.StartsWith("INVALID LICENSE REGISTRATION", sMessage)
        Assert.Equal(0, UI(Function() frm.iLicLevel))
        Assert.False(UI(Function() frm.picAuthenticate.Enabled))
    End Sub

    <Fact>
    Public Sub RegisterIsRefusedAndWindowStaysLocked()
        Dim frm As hTagMonitor = StartApp(False)
        Dim sMessage As String = ""
        Answer("fLicWarn", Sub(d)
                               sMessage = CType(d, fLicWarn).lbMessage.Text
                               d.Close()
                           End Sub)
        ' Register shows the same warning, and the licence level stays 0.
        Click(frm.picRegister)
        Assert.StartsWith("INVALID LICENSE REGISTRATION", sMessage)
        Assert.Equal(0, UI(Function() frm.iLicLevel))
        Assert.False(UI(Function() frm.picAuthenticate.Enabled))
    End Sub

End Class
