Imports System.IO
Imports hashTag_Monitor

Public Class PresetTests
    ''' <summary>
    ''' Each test gets a new window started over fresh data.
    ''' </summary>
    Private ReadOnly frm As hTagMonitor

    Public Sub New()
        NewData()
        frm = StartApp()
    End Sub

    Private Function SavedOnDisk() As Dictionary(Of String, twtSearchOptions)
        ' Reads back the presets file the window writes into Storage, so the checks see what was
        ' really persisted.
        Return twtSearchOptions.DeSerializeDictionary(Path.Combine(Storage, "SavedPresets.bin"))
    End Function

    Private Function ComboNames() As List(Of String)
        Return UI(Function() frm.cmbSavedDefs.Items.Cast(Of twtSearchOptions).Select(Function(o) o.Name).ToList)
    End Function

    <Fact>
    Public Sub ManagerSavesEditsAndDeletesPresets()
        ' The hashtags typed in the main window are what the manager saves into each new preset.
        UI(Sub() frm.txHashTags.Text = "#vbnet")
        Answer("srchManager", Sub(d)
                                  Dim mgr As srchManager = CType(d, srchManager)
                                  mgr.txPresetName.Text = "Morning"
                                  mgr.chkPlaySounds.Checked = False
                                  mgr.cmdSave.PerformClick()
                                  mgr.txPresetName.Text = "Evening"
                                  mgr.cmdSave.PerformClick()
                                  mgr.lstPresets.SelectedItem = "Morning"
                                  mgr.chkAutoLoad.Checked = True
                                  ' Saving again with Morning selected updates that preset, so its
                                  ' auto-load flag is the only change.
                                  mgr.cmdSave.PerformClick()
                                  mgr.lstPresets.SelectedItem = "Evening"
                                  mgr.cmdDelete.PerformClick()
                                  mgr.cmdClose.PerformClick()
                              End Sub)
        Click(frm.picManagePresets)
        Dim cSaved As Dictionary(Of String, twtSearchOptions) = SavedOnDisk()
        ' Only Morning survives the delete, and the combo lists it after the placeholder entry.
        Assert.Equal({"Morning"}, cSaved.Keys)
        Assert.Equal("#vbnet", cSaved("Morning").HashTags)
        Assert.False(cSaved("Morning").PlaySounds)
        Assert.True(cSaved("Morning").AutoLoadTweets)
        Assert.Equal({"  [None]  ", "Morning"}, ComboNames())
    End Sub

    <Fact>
    Public Sub ComboLoadsPresetAndClockKeepsItInStep()
        Dim oPreset As New twtSearchOptions("Evening") With {.HashTags = "#winforms", .ExcludeReTweets = False, .Limit = twtSearchOptions.LIMIT_COUNT, .RecentLimitCount = 7}
        UI(Sub() frm.SavePresets(New Dictionary(Of String, twtSearchOptions) From {{"Evening", oPreset}}))
        ' The combo is rebuilt from the saved file, so SelectPreset can find Evening by name.
        CallPrivate(frm, "InitializeSavedObjects")
        UI(Sub() frm.SelectPreset("Evening"))
        Assert.Equal("#winforms", UI(Function() frm.txHashTags.Text))
        ' A count limit maps to the recent-count option, with its number in the text box.
        Assert.True(UI(Function() frm.optRecentCount.Checked AndAlso frm.txRecentCount.Text = "7" AndAlso Not frm.ckExclRTs.Checked))

        UI(Sub() frm.txHashTags.Text = "#other")
        ' SynchPresetSelection compares the window's current options with the presets. Any
        ' mismatch clears the selection, and restoring the hashtags selects the matching preset
        ' again.
        CallPrivate(frm, "SynchPresetSelection")
        Assert.Equal(-1, UI(Function() frm.cmbSavedDefs.SelectedIndex))
        UI(Sub() frm.txHashTags.Text = "#winforms")
        CallPrivate(frm, "SynchPresetSelection")
        Assert.Equal("Evening", UI(Function() CType(frm.cmbSavedDefs.SelectedItem, twtSearchOptions).Name))
        ' IsSavedPreset returns the name of the saved preset that matches the given options.
        Assert.Equal("Evening", UI(Function() frm.IsSavedPreset(oPreset)))
    End Sub

    <Fact>
    Public Sub PlaceholderIsNeverSavedAndDuplicateNamesFail()
        Dim cPresets As New Dictionary(Of String, twtSearchOptions) From {
            {"  [None]  ", New twtSearchOptions("  [None]  ")}, {"A", New twtSearchOptions("A")}}
        ' The placeholder entry is dropped when saving, and saving still reports success.
        Assert.True(UI(Function() frm.SavePresets(cPresets)))
        Assert.Equal({"A"}, SavedOnDisk.Keys)
        ' The new entry's key is B but its preset is named A, so two presets share a name and
        ' saving fails.
        cPresets.Add("B", New twtSearchOptions("A"))
        Assert.False(UI(Function() frm.SavePresets(cPresets)))
    End Sub

    <Fact>
    Public Sub CloseSavesStateAndLicensedStartRestoresIt()
        SignIn(frm, "alice_dev")
        UI(Sub() frm.SavePresets(New Dictionary(Of String, twtSearchOptions) From {{"Mine", New twtSearchOptions("Mine") With {.HashTags = "#dotnet", .AutoLoadTweets = True}}}))
        CallPrivate(frm, "InitializeSavedObjects")
        UI(Sub() frm.SelectPreset("Mine"))
        ' After the second licensed start the option and list-cache files are on disk, and the new
        ' window restores the selected preset and the signed-in account.
        Dim frmNext As hTagMonitor = StartApp(True, True)
        Assert.True(File.Exists(Path.Combine(Storage, "LastOpt.bin")))
        Assert.True(File.Exists(Path.Combine(Storage, "ListCache.bin")))
        Assert.Equal("Mine", UI(Function() CType(frmNext.cmbSavedDefs.SelectedItem, twtSearchOptions).Name))
        Assert.Equal("@alice_dev", UI(Function() frmNext.cmbTUsers.Text))
        ' Auto-load runs the preset's search at once.
        Assert.True(WaitFor(Function() frmNext.LoadedTweets.Count > 0))
        Assert.True(UI(Function() frmNext.LoadedTweets.Values.All(Function(t) t.Text.Contains("#dotnet"))))

        ' Loose options come back when no preset matches them.
        UI(Sub()
               frmNext.cmbSavedDefs.SelectedIndex = -1
               frmNext.txHashTags.Text = "#loose"
               frmNext.chkAutoUpdate.Checked = False
           End Sub)
        frmNext = StartApp(True, True)
        Assert.Equal("#loose", UI(Function() frmNext.txHashTags.Text))
    End Sub

    <Fact>
    Public Sub ShowToolTipsBoxTurnsTooltipsOnAndOff()
        ' The checkbox sets or clears tooltip text on the window's controls and stores the choice
        ' in the current search options.
        UI(Sub() frm.chkShowTTips.Checked = True)
        Assert.NotEqual("", UI(Function() frm.ToolTip1.GetToolTip(frm.picClose)))
        UI(Sub() frm.chkShowTTips.Checked = False)
        Assert.Equal("", UI(Function() frm.ToolTip1.GetToolTip(frm.picClose)))
        Assert.False(UI(Function() frm.CurrentSrchOptions.ShowToolTips))
    End Sub

End Class
