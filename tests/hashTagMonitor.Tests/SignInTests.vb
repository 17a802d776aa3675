Imports System.IO
Imports hashTag_Monitor

Public Class SignInTests

    Public Sub New()
        ' Each test starts from freshly prepared data.
        NewData()
    End Sub

    <Fact>
    Public Sub SignInShowsAccountAndSavesIt_SecondAccountCanBeSwitchedBack()
        Dim frm As hTagMonitor = StartApp()
        SignIn(frm, "alice_dev")
        Assert.Equal("@alice_dev", UI(Function() frm.cmbTUsers.Text))
        ' The account shows as @handle, with name and location on two lines in the info label.
        ' Signing in saves both the last user and the authorised users.
        Assert.Equal("Alice Dev" & vbCrLf & "Leeds", UI(Function() frm.lbUserInfo.Text))
        Assert.True(File.Exists(Path.Combine(Storage, "LastUser.bin")))
        Assert.True(File.Exists(Path.Combine(Storage, "AuthorizedUsers.bin")))

        SignIn(frm, "bob_codes")
        ' A second sign-in adds to the list, and choosing the first entry switches
        ' CurrentTwitterUser back.
        Assert.Equal(2, UI(Function() frm.cmbTUsers.Items.Count))
        Assert.Equal("@bob_codes", UI(Function() frm.cmbTUsers.Text))
        UI(Sub() frm.cmbTUsers.SelectedIndex = frm.cmbTUsers.FindStringExact("@alice_dev"))
        Assert.Equal("alice_dev", UI(Function() frm.CurrentTwitterUser.ScreenName))

        ' A licensed start restores the last account and the saved ones.
        frm = StartApp(True, True)
        Assert.Equal("@alice_dev", UI(Function() frm.cmbTUsers.Text))
        Assert.Equal(2, UI(Function() frm.cmbTUsers.Items.Count))
    End Sub

    <Fact>
    Public Sub WrongPinOrCancelLeavesAccountAndFilesAlone()
        Dim frm As hTagMonitor = StartApp()
        SignIn(frm, "carol_qa")
        ' The file's write time is captured to prove that the failed sign-in below does not
        ' rewrite it.
        Dim dtSaved As Date = File.GetLastWriteTimeUtc(Path.Combine(Storage, "AuthorizedUsers.bin"))

        ' An unknown account is rejected with an Invalid PIN status, and the current account and
        ' the list stay as they were.
        SignIn(frm, "nobody_here")
        Assert.StartsWith("Invalid PIN", UI(Function() frm.sbarExMsg.Text))
        Assert.Equal("@carol_qa", UI(Function() frm.cmbTUsers.Text))
        Assert.Equal(1, UI(Function() frm.cmbTUsers.Items.Count))
        Assert.Equal(dtSaved, File.GetLastWriteTimeUtc(Path.Combine(Storage, "AuthorizedUsers.bin")))

        Answer("TwitAuthorize", Sub(d) CType(d, TwitAuthorize).cmdCancel.PerformClick())
        ' Cancelling the authorisation dialog reports failure and keeps the signed-in account.
        Click(frm.picTwtUser)
        Assert.Equal("Twitter Authorization Failed or Canceled by User", UI(Function() frm.sbarExMsg.Text))
        Assert.Equal("@carol_qa", UI(Function() frm.cmbTUsers.Text))
    End Sub

End Class
