' Handles the form's startup and shutdown. On load it sizes and shapes the window to the primary
' screen, checks the license held under a registry key, and restores serialized state from a
' per-user AppData folder; on closing it writes that state back. The startup order matters:
' sAppDataStorage must be set before ActivateApp and InitializeSavedObjects, because the license
' object and every saved-file path are built from it. The license level left in iLicLevel decides
' whether saved search options are applied. Lazily created properties give the rest of the class
' collections and objects that are never Nothing when read.
Imports System.Drawing.Drawing2D

Imports CommonLibrary.modCommon

Imports cdwLicense

Partial Public Class hTagMonitor
    Inherits System.Windows.Forms.Form

#Region "Public Properties"

#End Region

#Region "Public Objects, Collections and variables"
    Friend Property MyRateLimit15 As twtRateLimit
        Get
            ' Created on first read with the RATE_LIMIT_15 setting; assigning Nothing through the
            ' setter makes the next read build a fresh instance.
            If IsNothing(oRLimit15) Then oRLimit15 = New twtRateLimit(RATE_LIMIT_15)
            Return oRLimit15
        End Get
        Set(value As twtRateLimit)
            oRLimit15 = value
        End Set
    End Property

    Friend Property MyRateLimit180 As twtRateLimit
        Get
            If IsNothing(oRLimit180) Then oRLimit180 = New twtRateLimit(RATE_LIMIT_180)
            Return oRLimit180
        End Get
        Set(value As twtRateLimit)
            oRLimit180 = value
        End Set
    End Property

    ''' <summary>
    ''' Reading never rebuilds PresetHashReference, so adding presets through the getter leaves the
    ''' hash map stale; only assigning a whole dictionary refreshes it.
    ''' </summary>
    Friend Property SavedSearchPresets As Dictionary(Of String, twtSearchOptions)
        Get
            If IsNothing(cSSearchPresets) Then cSSearchPresets = New Dictionary(Of String, twtSearchOptions)
            Return cSSearchPresets
        End Get
        Set(value As Dictionary(Of String, twtSearchOptions))
            cSSearchPresets = value
            ' Assigning through the property replaces the previous map, so hashes from earlier
            ' preset sets are dropped.
            PresetHashReference = New Dictionary(Of String, String)
            Dim oSpreset As twtSearchOptions
            For Each oSpreset In cSSearchPresets.Values
                ' When two presets share a PresetIdHash, only the first one met in Values keeps
                ' its name in the map; later duplicates are skipped.
                If Not PresetHashReference.ContainsKey(oSpreset.PresetIdHash) Then PresetHashReference.Add(oSpreset.PresetIdHash, oSpreset.Name)
            Next
        End Set
    End Property

    Friend Property PresetHashReference As Dictionary(Of String, String)
        Get
            If IsNothing(cDefHashRef) Then cDefHashRef = New Dictionary(Of String, String)
            Return cDefHashRef
        End Get
        Set(value As Dictionary(Of String, String))
            cDefHashRef = value
        End Set
    End Property

    Friend Property CurrentTwitterUser As Twitterizer.TwitterUser
        Get
            ' Returning an empty TwitterUser instead of Nothing lets callers read members before
            ' any user has been loaded.
            If IsNothing(oTUser) Then oTUser = New Twitterizer.TwitterUser
            Return oTUser
        End Get
        Set(value As Twitterizer.TwitterUser)
            oTUser = value
        End Set
    End Property

    Friend Property SearchUserList As Dictionary(Of ULong, twtUser)
        Get
            If IsNothing(cSrchUserList) Then cSrchUserList = New Dictionary(Of ULong, twtUser)
            Return cSrchUserList
        End Get
        Set(value As Dictionary(Of ULong, twtUser))
            cSrchUserList = value
        End Set
    End Property

    Friend Property TweetPanels As Dictionary(Of Integer, Panel)
        Get
            If IsNothing(cTPanels) Then cTPanels = New Dictionary(Of Integer, Panel)
            Return cTPanels
        End Get
        Set(value As Dictionary(Of Integer, Panel))
            cTPanels = value
        End Set
    End Property

    Friend Property LoadedTweets As Dictionary(Of Integer, twtTweet)
        Get
            If IsNothing(cTweets) Then cTweets = New Dictionary(Of Integer, twtTweet)
            Return cTweets
        End Get
        Set(value As Dictionary(Of Integer, twtTweet))
            cTweets = value
        End Set
    End Property

    Friend Property NewTweets As Dictionary(Of Integer, twtTweet)
        Get
            If IsNothing(cNTweets) Then cNTweets = New Dictionary(Of Integer, twtTweet)
            Return cNTweets
        End Get
        Set(value As Dictionary(Of Integer, twtTweet))
            cNTweets = value
        End Set
    End Property

    Friend Property WebAuthResponse As twtUserAuthInfo
        Get
            If IsNothing(oWebResponse) Then oWebResponse = New twtUserAuthInfo
            Return oWebResponse
        End Get
        Set(value As twtUserAuthInfo)
            ' Stores a new twtUserAuthInfo built from value rather than the passed reference; the
            ' same holds for UserAuthInfo.
            oWebResponse = New twtUserAuthInfo(value)
        End Set
    End Property

    Friend Property UserAuthInfo As twtUserAuthInfo
        Get
            If IsNothing(oUserAuthInfo) Then oUserAuthInfo = New twtUserAuthInfo
            Return oUserAuthInfo
        End Get
        Set(value As twtUserAuthInfo)
            oUserAuthInfo = New twtUserAuthInfo(value)
        End Set
    End Property

    Friend Property AuthorizedUsers As Dictionary(Of String, twtUserAuthInfo)
        Get
            If IsNothing(cUserAuthInfos) Then cUserAuthInfos = New Dictionary(Of String, twtUserAuthInfo)
            Return cUserAuthInfos
        End Get
        Set(value As Dictionary(Of String, twtUserAuthInfo))
            cUserAuthInfos = value
        End Set
    End Property

#End Region

#Region "Events and Event Handlers"

#Region "Class Events and Event Handlers"

    Private Sub hTagMonitor_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves in order: search options, cached lists, last user. An exception at any step
        ' silently skips the remaining saves, and the form still closes.
        Try
            'Save the last used Search Options
            'If the current option was from a preset then save the preset name 
            'with the currently loaded options
            CurrentSrchOptions = SrchOptFromForm()

            ' Index 0 is not treated as a preset. Only a real preset selection stamps its name on
            ' the options, so InitializeSavedObjects can reselect that preset on the next start.
            If cmbSavedDefs.SelectedIndex > 0 Then CurrentSrchOptions.Name = CType(cmbSavedDefs.SelectedItem, twtSearchOptions).Name

            ' The Replace collapses a doubled backslash when sAppDataStorage already ends with
            ' one.
            Dim sFile As String = (sAppDataStorage & "\LastOpt.bin").Replace("\\", "\")
            twtSearchOptions.SerializeSearchOptions(CurrentSrchOptions, sFile)

            'Serialize the last used list of lists to the AppData folder
            sFile = (sAppDataStorage & "\ListCache.bin").Replace("\\", "\")
            Call cachedLists.SerializeUserLists(CachedUserLists, sFile)

            SaveLastUser()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub hTagMonitor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' iFault records the last step reached and is appended to the status-bar message if
        ' anything throws.
        Dim iFault As Int32 = 413

        Try
            Dim rWrk As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            ' For example, a 1280-wide working area without bSmallScreen gives a width of 950; a
            ' width of 1000 or less gives 800 with compacted controls and a narrower background.
            If rWrk.Width > 1000 AndAlso Not bSmallScreen Then
                Width = 950
            Else
                Width = 800
                ckExclRTs.Text = "No RTs"
                BackgroundImage = My.Resources.BrushedNew800x1600
                picAddUsers.Height = 28
                picAddUsers.Width = 28
                picAddUsers.Top += 6
                picAddUsers.Left += 6
            End If
            ' With a 1280x1040 working area and a width of 950, the window becomes 1030 high at
            ' Left 325 and Top 5, hugging the right edge.
            Height = rWrk.Height - 10
            Left = rWrk.Width - Width - 5
            Top = 5

            ' The window region has rounded top corners and square bottom corners. Each arc sits
            ' in a 40-pixel box, so the visible radius is 20. The path uses the Width and Height
            ' set above, so it must follow the sizing.
            Dim radius = 40
            Dim cPath As GraphicsPath
            cPath = New GraphicsPath
            cPath.StartFigure()
            cPath.AddArc(New Rectangle(0, 0, radius, radius), 180, 90)
            cPath.AddLine(radius \ 2, 0, Width - radius, 0)
            cPath.AddArc(New Rectangle(Width - radius, 0, radius, radius), -90, 90)
            cPath.AddLine(Width, radius \ 2, Width, Height)
            cPath.AddLine(Width, Height, 0, Height)
            cPath.CloseFigure()
            ' The Region is built from the path's outline, so the path can be disposed right
            ' after.
            Region = New Region(cPath)
            cPath.Dispose()

            iFault = 453
            sWinUserAppData = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

            ' This must run before ActivateApp and InitializeSavedObjects, which read
            ' sAppDataStorage.
            sAppDataStorage = sWinUserAppData & "\cdwTwitMonitor"
            iFault = 456
            SetPanels()

            iFault = 459
            ' Lets pending paint messages run before the license checks, which can open modal
            ' dialogs.
            System.Windows.Forms.Application.DoEvents()
            ActivateApp()

            iFault = 463
            If iLicLevel = 0 Then Register()

            ' If Register did not raise the level, this throw jumps to the catch. Saved objects,
            ' tooltips, font adjustment and the clock timer are then all skipped, and the status
            ' bar shows code 463.
            If iLicLevel = 0 Then Throw New System.ApplicationException("Invalid License Level (323)")

            iFault = 467
            InitializeSavedObjects()
            iFault = 469

            ' CurrentSrchOptions may still be Nothing here, because InitializeSavedObjects only
            ' sets it when iLicLevel is 1.
            If Not IsNothing(CurrentSrchOptions) Then InitializeToolTips(CurrentSrchOptions.ShowToolTips)

            iFault = 471
            sbarExMsg.Text = ""

            AdjustFonts(Me)
            ' The tweet panels are walked separately from the form's own control tree.
            For Each oPnl In cTPanels.Values
                AdjustFonts(oPnl)
            Next
            tmrClock.Enabled = True
        Catch ex As Exception
            sbarExMsg.Text = ex.Message & "(" & iFault.ToString & ")"
        End Try
    End Sub

#End Region

#End Region

#Region "Event Handler Methods"

    Private Sub InitiateApp()
        Try

        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Subs and Functions"

    Private Function SrchOptFromForm() As twtSearchOptions
        ' Copies the form's controls into a new options object. Settings with no control on this
        ' form are carried over from CurrentSrchOptions when it exists and otherwise keep their
        ' defaults. Any exception returns a default object instead of a partial one.
        Try
            Dim oSrchOpt As New twtSearchOptions
            With oSrchOpt
                .AutoLoadTweets = chkAutoUpdate.Checked
                If Not IsNothing(CurrentSrchOptions) Then .IncludeHashTags = CurrentSrchOptions.IncludeHashTags
                If Not IsNothing(CurrentSrchOptions) Then .PlaySounds = CurrentSrchOptions.PlaySounds
                .FilterByUser = chkFilterUsers.Checked
                .HashTags = txHashTags.Text
                .ExcludeReTweets = ckExclRTs.Checked
                ' An unchecked limit box gives LIMIT_NONE. Otherwise the first checked radio wins,
                ' in the order 12h, 24h, 48h, count; if none is checked, Limit keeps its default.
                If Not chkLimitTo.Checked Then
                    .Limit = twtSearchOptions.LIMIT_NONE
                ElseIf opt12h.Checked Then
                    .Limit = twtSearchOptions.LIMIT_12H
                ElseIf opt24h.Checked Then
                    .Limit = twtSearchOptions.LIMIT_24H
                ElseIf opt48h.Checked Then
                    .Limit = twtSearchOptions.LIMIT_48H
                ElseIf optRecentCount.Checked Then
                    .Limit = twtSearchOptions.LIMIT_COUNT
                    ' Non-numeric text becomes 0, so "abc" gives 0 and "25" gives 25. A numeric
                    ' string too large for Integer throws, and the whole function then returns
                    ' defaults.
                    .RecentLimitCount = CInt(IIf(IsNumeric(txRecentCount.Text), txRecentCount.Text, "0"))
                End If
                ' The options share the same dictionary instance as SearchUserList.
                .UserList = SearchUserList
                If Not IsNothing(CurrentSrchOptions) Then .ShortenLinks = CurrentSrchOptions.ShortenLinks
                If Not IsNothing(CurrentSrchOptions) Then .ShowToolTips = CurrentSrchOptions.ShowToolTips
            End With
            SrchOptFromForm = oSrchOpt
        Catch ex As Exception
            SrchOptFromForm = New twtSearchOptions
        End Try
    End Function

    Friend Sub AdjustFonts(oCtrl As Control)
        ' Runs only at 120 DPI, an 800-wide working area, or when bSmallScreen is set. Fonts are
        ' reduced by one point for the listed types and by two for buttons, recursing into
        ' children. Each call shrinks again, so calling it twice on the same control reduces the
        ' fonts twice.
        Try
            Dim s As Graphics
            Dim rWrk As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            s = CreateGraphics()

            'Do this ONLY if the screen resolution is 1024 x 768
            If s.DpiX = 120 Or rWrk.Width = 800 OrElse bSmallScreen Then
                ' These instances exist only so their type names can be compared.
                Dim lb As New Label
                Dim cb As New CheckBox
                Dim hcb As New ComboBox
                Dim rb As New RadioButton
                Dim bt As New Button
                Dim gp As New GroupBox
                Dim tb As New TextBox
                Dim rt As New RichTextBox
                Dim ll As New LinkLabel
                Dim tt As New TransparentRichTextBox

                For Each cCtrl As Control In oCtrl.Controls
                    Try
                        If Not cCtrl.Name.ToLower.StartsWith("sbar") Then
                            ' Exact type-name matching means subclasses of the listed controls are
                            ' not matched unless named here, as TransparentRichTextBox is.
                            If cCtrl.GetType.ToString = lb.GetType.ToString Or cCtrl.GetType.ToString = cb.GetType.ToString Or cCtrl.GetType.ToString = hcb.GetType.ToString Or cCtrl.GetType.ToString = rb.GetType.ToString Or cCtrl.GetType.ToString = gp.GetType.ToString Or cCtrl.GetType.ToString = tb.GetType.ToString Or cCtrl.GetType.ToString = rt.GetType.ToString Or cCtrl.GetType.ToString = tt.GetType.ToString Or cCtrl.GetType.ToString = ll.GetType.ToString Then
                                cCtrl.Font = New Font(cCtrl.Font.Name, cCtrl.Font.Size - 1, cCtrl.Font.Style)
                            ElseIf cCtrl.GetType.ToString = bt.GetType.ToString Then
                                cCtrl.Font = New Font(cCtrl.Font.Name, cCtrl.Font.Size - 2, cCtrl.Font.Style)
                            End If

                            ' Children of controls whose names start with "sbar" are not recursed
                            ' into.
                            If cCtrl.HasChildren Then AdjustFonts(cCtrl)
                        End If
                        ' Controls named "sbarstri…" are treated as a StatusStrip, and each item's
                        ' font drops one point. A failed cast is ignored.
                        If cCtrl.Name.ToLower.StartsWith("sbarstri") Then
                            Try
                                For Each oI As ToolStripItem In CType(cCtrl, StatusStrip).Items
                                    oI.Font = New Font(oI.Font.Name, oI.Font.Size - 1, oI.Font.Style)
                                Next
                            Catch ex As Exception

                            End Try
                        End If

                    Catch ex As Exception

                    End Try

                Next

            End If
            ' The graphics object is disposed only when no earlier step threw.
            s.Dispose()
        Catch ex As Exception
            sbarExMsg.Text = ex.Message & " (464)"
        End Try
    End Sub

    Private Sub ActivateApp()
        Dim bNewUser As Boolean = False

        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Resets the level first, so any failure below leaves the application unlicensed.
            iLicLevel = 0

            ' A missing root key marks a new user even if creating it fails. A new user is locked
            ' without validation, so iLicLevel stays 0 and Load then calls Register.
            If Not RegKeyExists(numHK.HKEY_CURRENT_USER, sRegKeyRoot, Environment.Is64BitOperatingSystem) Then
                If Not RegKeyCreate(numHK.HKEY_CURRENT_USER, sRegKeyRoot, Environment.Is64BitOperatingSystem) Then
                    sbarExMsg.Text = "Root Key creation failure (253)"
                End If
                bNewUser = True
            End If

            If bNewUser Then
                LicenseLock(True)
            Else
                ValidateLicense()
            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            ' Opacity is forced back to 1 on error so the window does not stay hidden.
            Opacity = 1
            Cursor = Cursors.Default

            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ValidateLicense()

        Try
            ' Maps the stored license type to iLicLevel. Level 0 always ends in the lock-out
            ' notice below, and any exception leaves the level as set so far.
            oLicense = New clsCDWLicense(sRegKeyRoot, sAppDataStorage)
            iLicLevel = oLicense.LicenseType

            Dim bPrompted As Boolean = False

            Select Case iLicLevel
                Case clsCDWLicense.CDWLicType.clTempLicense

                    'The number 20 indicates the grace period in days
                    If oLicense.DaysLeft > 20 Then
                        ' This branch does not call LicenseLock(False), so the controls keep the
                        ' state ActivateApp left them in.
                        picBuy.Visible = True
                        picRegister.Image = My.Resources.LockRound50

                        If oLicense.DaysLeft < 25 Then
                            Dim frmL As New fLicWarn
                            frmL.lbMessage.Text = "TEMPORARY LICENSE EXPIRES SOON" & vbCrLf & vbCrLf & "Your application is currently using a FREE TRIAL license. This license will expire in " & (oLicense.DaysLeft - 20).ToString & " days. To keep you application running please purchase an activation license and send a registration request to receive your activation key."

                            bPrompted = True
                            If frmL.ShowDialog = DialogResult.OK Then
                                Register()
                                'Re-validate the license in case the registration is successful
                                oLicense = New clsCDWLicense(sRegKeyRoot, sAppDataStorage)
                                iLicLevel = oLicense.LicenseType
                                FadeIn(1)
                            End If
                            FadeIn(1)
                            frmL.Dispose()
                        End If
                    Else
                        iLicLevel = 0
                    End If

                Case clsCDWLicense.CDWLicType.clIDLicense
                    ' An ID license counts only while days remain, and it sets the level to
                    ' exactly 1.
                    If oLicense.DaysLeft > 0 Then
                        iLicLevel = 1
                        picRegister.Image = My.Resources.UnlockRound50
                        LicenseLock(False)
                    Else
                        iLicLevel = 0
                    End If

                ' A permanent license has no day check, and iLicLevel keeps the LicenseType value.
                Case clsCDWLicense.CDWLicType.clPermLicense
                    picBuy.Visible = False
                    picRegister.Image = My.Resources.UnlockRound50
                    LicenseLock(False)

                Case Else
                    iLicLevel = 0
            End Select

            If iLicLevel = 0 Then
                Dim oBox As New fLicWarn
                oBox.lbMessage.TextAlign = ContentAlignment.MiddleLeft
                oBox.cmdRegister.Visible = False
                ' The Continue button is the only one shown, centred as (form width minus button
                ' width) divided by 2.
                oBox.cmdCancel.Left = (oBox.Width - oBox.cmdCancel.Width) \ 2
                oBox.cmdCancel.Text = "C O N T I N U E"
                oBox.lbMessage.Text = "INVALID LICENSE REGISTRATION" & vbCrLf & vbCrLf & "Your application is not registered. To activate your copy please purchase an activation license and send a registration request to receive your activation key."

                oBox.ShowDialog()
                oBox.Dispose()
                picRegister.Image = My.Resources.LockRound50
                picBuy.Visible = True
                LicenseLock(True)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub LicenseLock(bLock As Boolean)
        Try
            picTwtUser.Enabled = Not bLock
            picAuthenticate.Enabled = Not bLock
            ' Loading needs both an unlocked license and non-blank hashtags, so "  " keeps the
            ' button disabled.
            picLoadTweets.Enabled = Not bLock And txHashTags.Text.Trim.Length > 0
            picAddUsers.Enabled = Not bLock

            cmdTweet.Enabled = Not bLock

            ' The image follows the enabled state, so its appearance always matches whether it can
            ' be clicked.
            If picLoadTweets.Enabled Then
                picLoadTweets.Image = My.Resources.btnReply26
            Else
                picLoadTweets.Image = My.Resources.btnReply26_Disabled
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub InitializeSavedObjects()


        ' Restores state in order: last user, authorized users, presets, last options, list cache.
        ' An exception stops all later steps and shows only its message.
        Try

            If Not IO.Directory.Exists(sAppDataStorage) Then IO.Directory.CreateDirectory(sAppDataStorage)

            Dim sFile As String

            sFile = (sAppDataStorage & "\LastUser.bin").Replace("\\", "\")
            If IO.File.Exists(sFile) Then
                UserAuthInfo = twtUserAuthInfo.DeSerializeUserAuthInfo(sFile)

                'Only get the current user details if an AuthID and Token have already been gotten.
                If UserAuthInfo.UserAccessToken.UserId > 0 Then
                    GetTwtUserDetails()
                End If
            End If

            sFile = (sAppDataStorage & "\AuthorizedUsers.bin").Replace("\\", "\")
            If IO.File.Exists(sFile) Then
                AuthorizedUsers = twtUserAuthInfo.DeSerializeDictionary(sFile)
                UpdateUserCombo()
            End If

            'Read the Read and Initialize the available presets
            SavedSearchPresets = ReadPresets()
            InitializePresets()

            sFile = (sAppDataStorage & "\LastOpt.bin").Replace("\\", "\")
            Dim oLast As twtSearchOptions
            If IO.File.Exists(sFile) Then
                oLast = twtSearchOptions.DeSerializeSrchOpt(sFile)
            Else
                oLast = New twtSearchOptions()
            End If


            'Initialize the last used query options used unless the default is specified
            If iLicLevel = 1 Then
                'The application will check is the last option was saved using a
                'defined preset configuration. If the name is the found in the 
                'preset collection, the code will load that preset's values.
                If oLast.Name.Length > 0 AndAlso SavedSearchPresets.ContainsKey(oLast.Name) Then
                    SelectPreset(oLast.Name)
                Else
                    'The last search options been modified then allow the modified options
                    'to be used
                    CurrentSrchOptions = New twtSearchOptions(oLast)
                    LoadSrchOpt()
                End If

            End If

            'Read the previously serialized list of lists to a local Generic Dictionary
            sFile = (sAppDataStorage & "\ListCache.bin").Replace("\\", "\")
            ' Unlike the other files, this one is read without first checking that it exists.
            CachedUserLists = cachedLists.DeSerializeUserLists(sFile)

        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

#End Region

End Class
