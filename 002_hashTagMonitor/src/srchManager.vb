''' <summary>
''' Search Presets/Application Options Manager: lists the presets, saves the shown options under a
''' typed name (new, or over an existing preset), deletes a preset, and sets the application
''' options of the preset it saves. Every change is written through hTagMonitor.SavePresets.
''' </summary>
Public Class srchManager
    ''' <summary>
    ''' Presets keyed by name; FillList lists these keys in the dictionary's own order, and a save
    ''' under a name already present replaces that entry.
    ''' </summary>
    Friend oSavedPresets As Dictionary(Of String, twtSearchOptions)
    ''' <summary>The form's options when no preset was selected there.</summary>
    Friend oCurrentDefs As twtSearchOptions
    ''' <summary>
    ''' Read only by SetTTips, so set it before calling SetTTips; while it is False every tool tip
    ''' is set to an empty string.
    ''' </summary>
    Friend bShowToolTips As Boolean = False
    ''' <summary>The options shown: the selected preset, or oCurrentDefs.</summary>
    Private oShown As twtSearchOptions

    ''' <summary>
    ''' Setting SelectedIndex in FillList raises SelectedIndexChanged, which shows the chosen
    ''' preset; the defaults are shown only when sPresetName is not in the list and nothing is
    ''' selected.
    ''' </summary>
    Friend Sub InitializeUI(ByVal sPresetName As String)
        Try
            If IsNothing(oSavedPresets) Then oSavedPresets = New Dictionary(Of String, twtSearchOptions)
            ' oShown is what cmdSave copies, so with no preset selected a save starts from
            ' oCurrentDefs, or from a new twtSearchOptions when that is Nothing.
            oShown = If(oCurrentDefs, New twtSearchOptions)
            FillList(sPresetName)
            If lstPresets.SelectedIndex = -1 Then ShowOptions(oShown)
        Catch ex As Exception
            sbarStatus.Text = ex.Message
        End Try
    End Sub

    Private Sub FillList(ByVal sSelect As String)
        lstPresets.Items.Clear()
        For Each sName As String In oSavedPresets.Keys
            lstPresets.Items.Add(sName)
        Next
        ' IndexOf gives -1 for a name that is not listed, such as "" after a delete, which clears
        ' the selection but leaves the fields showing their last values.
        lstPresets.SelectedIndex = lstPresets.Items.IndexOf(sSelect)
    End Sub

    Private Sub ShowOptions(ByVal oOpt As twtSearchOptions)
        txPresetName.Text = oOpt.Name
        chkPlaySounds.Checked = oOpt.PlaySounds
        chkShowTTips.Checked = oOpt.ShowToolTips
        chkIncludeHashTags.Checked = oOpt.IncludeHashTags
        chkShortenLinks.Checked = oOpt.ShortenLinks
        chkAutoLoad.Checked = oOpt.AutoLoadTweets
        lbPresetInfo.Text = oOpt.QueryInfo
    End Sub

    Friend Sub SetTTips()
        ToolTip1.SetToolTip(txPresetName, If(bShowToolTips, "Preset Name." & vbCrLf & vbCrLf & "Type a new name to add a preset, or an existing one to change it.", ""))
        ToolTip1.SetToolTip(cmdSave, If(bShowToolTips, "Save the shown search and application options under the preset name.", ""))
        ToolTip1.SetToolTip(cmdDelete, If(bShowToolTips, "Delete the selected preset.", ""))
    End Sub

    Private Sub lstPresets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPresets.SelectedIndexChanged
        If lstPresets.SelectedIndex > -1 Then
            oShown = oSavedPresets(CStr(lstPresets.SelectedItem))
            ShowOptions(oShown)
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Dim sName As String = txPresetName.Text.Trim
            If sName.Length = 0 Then Throw New ApplicationException("Please type a preset name")
            ' The copy keeps every search setting of the preset or defaults last shown; only the
            ' name and the five application flags below come from the form.
            Dim oPreset As New twtSearchOptions(oShown)
            With oPreset
                .Name = sName
                .PlaySounds = chkPlaySounds.Checked
                .ShowToolTips = chkShowTTips.Checked
                .IncludeHashTags = chkIncludeHashTags.Checked
                .ShortenLinks = chkShortenLinks.Checked
                .AutoLoadTweets = chkAutoLoad.Checked
            End With
            oSavedPresets(sName) = oPreset
            ' When SavePresets returns False, the new entry stays in oSavedPresets, but the list
            ' is not refilled.
            If Not hTagMonitor.SavePresets(oSavedPresets) Then Throw New ApplicationException("Presets could not be saved")
            FillList(sName)
            sbarStatus.Text = "Preset '" & sName & "' saved"
        Catch ex As Exception
            sbarStatus.Text = ex.Message
        End Try
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Try
            If lstPresets.SelectedIndex = -1 Then Exit Sub
            Dim sName As String = CStr(lstPresets.SelectedItem)
            oSavedPresets.Remove(sName)
            If Not hTagMonitor.SavePresets(oSavedPresets) Then Throw New ApplicationException("Presets could not be saved")
            ' Passing "" leaves nothing selected, so oShown still holds the deleted preset and a
            ' following save copies its settings.
            FillList("")
            sbarStatus.Text = "Preset '" & sName & "' deleted"
        Catch ex As Exception
            sbarStatus.Text = ex.Message
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
