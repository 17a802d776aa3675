' Lets the user build the set of Twitter users whose tweets are shown, either by typing handles or
' by importing members of their own Twitter lists. On load it fetches the account's lists through
' Twitterizer with tTokens, fills lstTUserLists, and mirrors cUsers into lstUsers, where each
' row's checkbox stands for that user's ShowTweets flag. Selecting a list fills
' hTagMonitor.CachedUserLists with its members through paged GetMembers calls, which are held back
' by the counter in hTagMonitor.MyRateLimit180; the import button then copies the cached members
' into cUsers. Typing a handle followed by a space, or clicking the validate button, looks up a
' user and shows it in the info panel. The panel's Tag carries that user's ID to the Add and
' Remove buttons. Changes are applied to cUsers as they happen, and the form ends by setting
' DialogResult to OK or Cancel.
Imports Twitterizer
Imports System.Text
Public Class addUserWizard

    ''' <summary>
    ''' OAuth tokens used for GetLists and GetMembers; GetTUserByID builds its own local tokens from
    ''' hTagMonitor.UserAuthInfo instead of using these.
    ''' </summary>
    Friend tTokens As Twitterizer.OAuthTokens
    ''' <summary>
    ''' When False, SetTTips blanks every tooltip and selecting a list builds no member tooltip.
    ''' </summary>
    Friend bShowToolTips As Boolean = False
    Friend oCurrentTUser As Twitterizer.TwitterUser

    ''' <summary>
    ''' Raw collection returned by GetLists; Load wraps each entry as a twtUserList in UserLists and
    ''' does not read it again afterwards.
    ''' </summary>
    Private cUserLists As TwitterListCollection
#Region "Twitter User List Properties & Methods"

    ''' <summary>
    ''' Keyed by Twitter user ID; each lstUsers row has the ID text as its Name, and the row's
    ''' checkbox mirrors the entry's ShowTweets flag.
    ''' </summary>
    Friend cUsers As Dictionary(Of ULong, twtUser)
    Private cTwtLists As Dictionary(Of Decimal, twtUserList)

    ''' <summary>
    ''' Creates the dictionary on the first Get, so readers never receive Nothing. Keys are list
    ''' IDs; lstTUserLists rows hold them as text in Name, and CDec turns them back into keys.
    ''' </summary>
    Friend Property UserLists() As Dictionary(Of Decimal, twtUserList)
        Get
            If IsNothing(cTwtLists) Then
                cTwtLists = New Dictionary(Of Decimal, twtUserList)
            End If

            Return cTwtLists
        End Get
        Set(ByVal value As Dictionary(Of Decimal, twtUserList))
            cTwtLists = value
        End Set
    End Property
#End Region

    Public Sub New()
        InitializeComponent()
        ' lbDragBar_MouseDown has no Handles clause, so this line is the only thing that wires it;
        ' without it bDrag never becomes True and the window cannot be dragged.
        AddHandler lbDragBar.MouseDown, AddressOf lbDragBar_MouseDown
    End Sub

    Private Sub addUserWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The region rounds only the top two corners with arcs of diameter iCurve; the bottom
            ' corners stay square. For a form 400 wide, the top edge runs from x=20 to 360 between
            ' the two arcs. The shape uses the size at load time.
            Dim iCurve As Integer = 40 'Control Curvature value, try it at different values
            Dim TheDrawingPath As New Drawing2D.GraphicsPath()
            TheDrawingPath.StartFigure()
            TheDrawingPath.AddArc(New Rectangle(0, 0, iCurve, iCurve), 180, 90)
            TheDrawingPath.AddLine(iCurve \ 2, 0, Width - iCurve, 0)
            TheDrawingPath.AddArc(New Rectangle(Width - iCurve, 0, iCurve, iCurve), -90, 90)
            TheDrawingPath.AddLine(Width, iCurve \ 2, Width, Height)
            TheDrawingPath.AddLine(Width, Height, 0, Height)
            TheDrawingPath.CloseFigure()
            Me.Region = New Region(TheDrawingPath)
            sbarExMsg.Text = ""

            ' A throw here lands in the catch below, which shows its message; the lists, user rows
            ' and tooltips are not filled for this session.
            If hTagMonitor.MyRateLimit180.CurrentRateLimit = 0 Then
                Throw New ApplicationException("Twitter API Rate Limit (350/h) Reached (51).")
            End If

            ' The rate limit data is passed to hTagMonitor before the result is checked, so the
            ' shared counter is updated even when the call fails.
            Dim oTwtResp As Twitterizer.TwitterResponse(Of Twitterizer.TwitterListCollection) = Twitterizer.TwitterList.GetLists(tTokens, Nothing)
            hTagMonitor.RateLimitUpdate_Remote(oTwtResp.RateLimiting)
            If oTwtResp.Result <> RequestResult.Success Then Throw New ApplicationException(oTwtResp.ErrorMessage)

            cUserLists = oTwtResp.ResponseObject


            ' Lists whose Id is already in UserLists are skipped, so an entry already present is
            ' kept and not replaced by the fresh one.
            For Each _twlist As Twitterizer.TwitterList In cUserLists
                If Not UserLists.ContainsKey(_twlist.Id) Then
                    UserLists.Add(_twlist.Id, New twtUserList(_twlist))
                End If
            Next


            ' Lists are shown first, then rows for cUsers are added or updated, and then the info
            ' panel is emptied; the tooltips and fonts are applied last, to the controls as
            ' filled.
            PopulateUserLists()
            SynchUserList()
            ClearUserInfo()

            SetTTips()

            hTagMonitor.AdjustFonts(Me)


        Catch ex As Exception
            ' Any failure during load appears only in the status bar; the form stays open with
            ' whatever was filled before the failure.
            sbarExMsg.Text = ex.Message
        End Try
    End Sub
#Region "Populate User's Lists Sub"
    ''' <summary>
    ''' Rebuilds lstTUserLists from UserLists. Each row's Name holds the list ID, which the
    ''' selection handler and the import button use to find the list again.
    ''' </summary>
    Private Sub PopulateUserLists()
        Try
            lstTUserLists.Items.Clear()
            ' Removes the member-handle tooltip that an earlier selection may have set on this
            ' list.
            ToolTip1.SetToolTip(lstTUserLists, "")

            For Each _twlist As twtUserList In UserLists.Values
                Dim lstItemList As New ListViewItem(_twlist.Name)
                lstItemList.Name = _twlist.ID.ToString
                lstItemList.SubItems.Add(_twlist.MemberCount.ToString)
                lstTUserLists.Items.Add(lstItemList)
            Next
            ' Sizes the second column to fill the rest of the client width; any error here is
            ' swallowed.
            lstTUserLists.Columns.Item(1).Width = lstTUserLists.ClientRectangle.Width - lstTUserLists.Columns.Item(0).Width

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Reload Users Sub"
    ''' <summary>
    ''' Fully rebuilds lstUsers from cUsers, which is needed after removals because SynchUserList
    ''' never deletes rows. It keeps the selected position by index: if row 4 was selected and only
    ''' 3 rows remain, 3 &lt; 5, so the index clamps to 2 and the last row is selected. With an
    ''' empty list the index becomes -1 and nothing is selected.
    ''' </summary>
    Private Sub ReloadUsers()
        Try
            Dim _SItemIndex As Integer = -1

            Try
                If lstUsers.SelectedItems.Count = 1 Then
                    _SItemIndex = lstUsers.SelectedItems.Item(0).Index
                End If

                lstUsers.Items.Clear()


                Dim listitem As ListViewItem 'One item in the list

                For Each _userID In cUsers.Keys


                    ' Column 0 text stays empty because DrawSubItem paints the checkbox there; the
                    ' handle goes into sub item 1.
                    listitem = New ListViewItem() 'Setting listitem equal to a new item
                    listitem.Name = _userID.ToString

                    listitem.SubItems.Add("@" & cUsers.Item(_userID).Handle) ' Adding text to the listitem
                    listitem.Checked = cUsers.Item(_userID).ShowTweets
                    lstUsers.Items.Add(listitem) 'Adding listitem to your listview box

                Next
                If lstUsers.Items.Count < (_SItemIndex + 1) Then
                    _SItemIndex = lstUsers.Items.Count - 1
                End If

                ' The selection and the panel are cleared before reselecting, so the selection
                ' change refills the panel for the reselected row.
                lstUsers.SelectedItems.Clear()
                ClearUserInfo()
                If _SItemIndex > -1 Then
                    lstUsers.Items(_SItemIndex).Selected = True
                End If
                If lstUsers.Items.Count > 0 Then
                    ' The header shows the count, for example "USER NAME (3 of - 10 Checked)"; an
                    ' empty list shows the bare title.
                    lstUsers.Columns.Item(1).Text = "USER NAME (" & lstUsers.CheckedItems.Count.ToString & " of - " & lstUsers.Items.Count.ToString & " Checked)"
                Else
                    lstUsers.Columns.Item(1).Text = "USER NAME"
                End If

                lstUsers.Columns.Item(1).Width = lstUsers.ClientRectangle.Width - lstUsers.Columns.Item(0).Width


                Exit Sub
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Synch User List Sub"
    ''' <summary>
    ''' Brings lstUsers in line with cUsers one step at a time. A missing ID gets a new row, and an
    ''' existing row only has its checkbox set from ShowTweets. Rows whose ID has left cUsers are
    ''' not removed here.
    ''' </summary>
    Private Sub SynchUserList()
        Try
            ' While this flag is set, lstUsers_ItemChecked skips CheckForDeSelect, so setting
            ' checkboxes from cUsers does not write back into cUsers during the pass.
            bSynchUList = True
            Me.Cursor = Cursors.WaitCursor
            hTagMonitor.Cursor = Cursors.WaitCursor


            Dim listitem As ListViewItem 'One list item

            For Each _userid In cUsers.Keys
                ' Rows are matched by Name, which holds the user ID text set when the row was
                ' added.
                If Not lstUsers.Items.ContainsKey(_userid) Then
                    'add entry
                    listitem = New ListViewItem() 'Setting listitem equal to a new item
                    listitem.Name = _userid.ToString
                    listitem.SubItems.Add("@" & cUsers.Item(_userid).Handle) ' Adding text to the listitem
                    listitem.Checked = cUsers.Item(_userid).ShowTweets
                    lstUsers.Items.Add(listitem)
                Else
                    'update entry
                    lstUsers.Items(_userid.ToString).Checked = cUsers.Item(_userid).ShowTweets
                End If
            Next

            bSynchUList = False
            If lstUsers.Items.Count > 0 Then
                lstUsers.Columns.Item(1).Text = "USER NAME (" & lstUsers.CheckedItems.Count.ToString & " of - " & lstUsers.Items.Count.ToString & " Checked)"
            Else
                lstUsers.Columns.Item(1).Text = "USER NAME"
            End If

            lstUsers.Columns.Item(1).Width = lstUsers.ClientRectangle.Width - lstUsers.Columns.Item(0).Width

            hTagMonitor.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursors and the flag are reset on failure as well, so an exception does not
            ' leave the wait cursor showing or checkbox handling blocked.
            hTagMonitor.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
            bSynchUList = False
        End Try
    End Sub
#End Region
#Region "Get List Members Function"
    ''' <summary>
    ''' Reads the members of list dListID page by page and merges them into
    ''' hTagMonitor.CachedUserLists.TwitterListCache; it returns whether the cache then holds the
    ''' list. Paging starts at the list's NextCursor, or at the cached entry's cursor if one exists,
    ''' so a run stopped near the rate limit resumes where it ended. Members are keyed by user Id,
    ''' so duplicates across pages or runs are added only once.
    ''' </summary>
    Private Function CacheListMembers(ByVal sListName As String, ByVal dListID As Decimal) As Boolean
        Try
            ' A blank name skips all fetching, but the final lines still index the cache by
            ' dListID; if the list was never cached, that lookup throws and the exception goes to
            ' the caller.
            If sListName.Trim.Length > 0 Then


                ' Throws if dListID is not in UserLists; the outer catch passes the exception to
                ' the caller.
                Dim cList As twtUserList = UserLists(dListID)

                Dim oLookupOptions As New Twitterizer.GetListMembersOptions()

                Dim _sSlug As String = cList.Slug
                Dim bDone As Boolean = False
                Dim _listTwtr As New twtListMembers(sListName, dListID)

                oLookupOptions.Cursor = cList.NextCursor

                ' A cached cursor takes precedence over the list's own cursor.
                If hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(dListID) Then
                    oLookupOptions.Cursor = hTagMonitor.CachedUserLists.TwitterListCache(dListID).NextCursor

                End If

                oLookupOptions.UseSSL = True
                Try


                    ' Five or fewer calls left stop before the first request.
                    If hTagMonitor.MyRateLimit180.CurrentRateLimit <= 5 Then
                        Throw New ApplicationException("Twitter API Rate Limit (180/15 min) Reached (153).")
                    End If

                    Dim _oTwtResp As TwitterResponse(Of TwitterUserCollection) = TwitterList.GetMembers(tTokens, cList.OwnerScreenName, _sSlug, oLookupOptions)
                    hTagMonitor.RateLimitUpdate_Remote(_oTwtResp.RateLimiting)

                    ' If the first response is not a success, the loop is skipped. The empty
                    ' _listTwtr is still merged or cached below, and the method returns True.
                    If _oTwtResp.Result = RequestResult.Success Then 'did the call succeed?
                        While bDone = False

                            If Not IsNothing(_oTwtResp.ResponseObject) Then
                                For Each _tUser As Twitterizer.TwitterUser In _oTwtResp.ResponseObject
                                    If Not _listTwtr.Members.ContainsKey(_tUser.Id) Then
                                        'add new user to list object
                                        _listTwtr.Members.Add(_tUser.Id, New twtUser(_tUser))
                                    End If
                                Next
                                ' The list object's cursor follows each page read, in addition to
                                ' the value sent with the next request.
                                cList.NextCursor = _oTwtResp.ResponseObject.NextCursor

                            End If

                            ' Checked after every page: with 19 calls left, reading stops after
                            ' the current page and the partial result is stored together with the
                            ' cursor for the next page.
                            If hTagMonitor.MyRateLimit180.CurrentRateLimit < 20 Then
                                'stop read run out of rate limit
                                Dim sbBuilder As StringBuilder = New StringBuilder("Twitter Rate Limit Reached")
                                sbBuilder.Append(vbCrLf & vbCrLf & "You are too close to the Twitter rate limit to read all list members at this time. Please wait 10 to 15 minutes and try again.")
                                sbBuilder.Append(vbCrLf & "Then next rate limit reset time: " & hTagMonitor.MyRateLimit180.ResetTime.ToLocalTime.ToString)

                                MsgBox(sbBuilder.ToString, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TWITTER RATE LIMIT REACHED")

                                ' A new cache entry takes the partial member set as is; its
                                ' NextCursor lets the next call continue from this page.
                                If Not hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(_listTwtr.ListID) Then
                                    hTagMonitor.CachedUserLists.TwitterListCache.Add(_listTwtr.ListID, _listTwtr)
                                    hTagMonitor.CachedUserLists.TwitterListCache(_listTwtr.ListID).NextCursor = _oTwtResp.ResponseObject.NextCursor
                                    Return hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(_listTwtr.ListID)
                                Else
                                    ' An existing entry keeps all its members and gains only the
                                    ' IDs it lacks; its cursor then moves to the next unread page.
                                    For Each _memberID As Decimal In _listTwtr.Members.Keys
                                        If Not hTagMonitor.CachedUserLists.TwitterListCache(_listTwtr.ListID).Members.ContainsKey(_memberID) Then
                                            hTagMonitor.CachedUserLists.TwitterListCache(_listTwtr.ListID).Members.Add(_memberID, _listTwtr.Members(_memberID))
                                        End If
                                    Next
                                    hTagMonitor.CachedUserLists.TwitterListCache(_listTwtr.ListID).NextCursor = _oTwtResp.ResponseObject.NextCursor
                                    Return hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(_listTwtr.ListID)
                                End If

                            Else
                                'cursor update and repeat                        

                                If Not IsNothing(_oTwtResp.ResponseObject) AndAlso _oTwtResp.ResponseObject.NextCursor > 0 Then
                                    'new call because cursor is valid
                                    oLookupOptions.Cursor = _oTwtResp.ResponseObject.NextCursor
                                    ' Requests after the first are not checked against the limit
                                    ' of five; the check against 20 above is what bounds them.
                                    _oTwtResp = TwitterList.GetMembers(tTokens, cList.OwnerScreenName, _sSlug, oLookupOptions)
                                    hTagMonitor.RateLimitUpdate_Remote(_oTwtResp.RateLimiting)
                                Else
                                    bDone = True
                                End If
                            End If

                        End While
                    End If
                Catch ex As Exception
                    ' Any failure while fetching or merging pages shows this message and returns
                    ' False; lstTUserLists_SelectedIndexChanged treats False as a failed read in
                    ' its not-cached branch.
                    Dim sExMsg As String = "Member information could not be retrieved from Twitter. Please check the list on Twitter for suspended users and try again"
                    MsgBox("List Members Retrieval Failure." & vbCrLf & vbCrLf & sExMsg, MsgBoxStyle.Critical, "MEMBER RETRIEVAL EXCEPTION")
                    Return False
                End Try

                _listTwtr.LastUpdateDate = Now
                ' Merging keeps previously cached members even if they are not in this read, and
                ' only adds the new IDs.
                If hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(_listTwtr.ListID) Then
                    For Each _memberID As Decimal In _listTwtr.Members.Keys
                        If Not hTagMonitor.CachedUserLists.TwitterListCache(_listTwtr.ListID).Members.ContainsKey(_memberID) Then
                            hTagMonitor.CachedUserLists.TwitterListCache(_listTwtr.ListID).Members.Add(_memberID, _listTwtr.Members(_memberID))
                        End If
                    Next
                Else
                    hTagMonitor.CachedUserLists.TwitterListCache.Add(_listTwtr.ListID, _listTwtr)
                End If

            End If

            ' A complete read stamps the time and sets the cursor to -1, so a later refresh starts
            ' again from Twitter's first page.
            hTagMonitor.CachedUserLists.TwitterListCache(dListID).LastUpdateDate = Now
            hTagMonitor.CachedUserLists.TwitterListCache(dListID).NextCursor = -1
            Return hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(dListID)
        Catch ex As Exception
            ' Errors outside the page fetch, such as an unknown list ID, reach the caller.
            Throw ex
        End Try

    End Function
#End Region
#Region "Populate User Info Sub"
    Private Sub PopulateListInfo()
        Try

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "lstUserLists_Selected Index Changed Event"
    ''' <summary>
    ''' Decides whether the selected list's members need fetching. A cached list whose member count
    ''' differs from MemberCount is refreshed by merging, for example 100 cached against 120
    ''' reported. A matching count older than 7 days is dropped and read again. An uncached list is
    ''' read only when more than 25 calls remain. In the two cached branches the result of
    ''' CacheListMembers is not checked. The handler then fills lbListInfo and, optionally, a member
    ''' tooltip.
    ''' </summary>
    Private Sub lstTUserLists_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTUserLists.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            sbarSpring.Text = ""

            ' With no single selection, the handler only resets the cursor and clears the status
            ' text.
            If lstTUserLists.SelectedItems.Count = 1 Then
                Dim _twUsrList As twtUserList = UserLists(CDec(lstTUserLists.SelectedItems.Item(0).Name))
                If hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(_twUsrList.ID) Then
                    Dim _cachedLst As twtListMembers = hTagMonitor.CachedUserLists.TwitterListCache(_twUsrList.ID)
                    If _twUsrList.MemberCount <> _cachedLst.Members.Count Then
                        CacheListMembers(_twUsrList.Name, _twUsrList.ID)
                    Else
                        If _cachedLst.LastUpdateDate < Now.AddDays(-7) Then
                            'outdated entry - remove and get new version
                            hTagMonitor.CachedUserLists.TwitterListCache.Remove(_twUsrList.ID)
                            CacheListMembers(_twUsrList.Name, _twUsrList.ID)
                        End If
                    End If
                Else
                    'does not contain list - get members for list from twitter (caching after the call)
                    If hTagMonitor.MyRateLimit180.CurrentRateLimit > 25 Then
                        If CacheListMembers(_twUsrList.Name, _twUsrList.ID) = False Then
                            lstTUserLists.SelectedItems.Clear()
                            ' This and the rate limit throw below land in the catch, which only
                            ' restores the cursor and shows no status message.
                            Throw New ApplicationException("Twitter List Members reading failed (233)")
                        End If
                    Else
                        MsgBox("Twitter Rate Limit Reached" & vbCrLf & vbCrLf & "You are too close to the Twitter rate limit to read the list at this time. Please wait 10 to 15 minutes and try again.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "TWITTER RATE LIMIT WARNING")
                        Throw New ApplicationException("Twitter Rate Limit (API calls per time slot) exhausted (237)")
                    End If
                End If
                Dim _sbToolTip As New StringBuilder("")
                lbListInfo.Text = _twUsrList.Name
                ' Descriptions longer than 20 characters are cut: a 30-character description shows
                ' its first 20 characters followed by " . . .".
                If _twUsrList.Description.Length > 0 Then
                    If _twUsrList.Description.Length > 20 Then
                        lbListInfo.Text &= vbCrLf & _twUsrList.Description.Substring(0, 20) & " . . ."
                    Else
                        lbListInfo.Text &= vbCrLf & _twUsrList.Description
                    End If

                End If

                Dim _iCount As Integer = 0
                Dim _lNetSize As Long = 0

                If hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(_twUsrList.ID) Then
                    'read size info  
                    With hTagMonitor.CachedUserLists.TwitterListCache(_twUsrList.ID)
                        ' With 30 cached members the tooltip gets 20 handles then "...", and the
                        ' label gets 5 handles then ". . .". The loop stops after the 21st member.
                        ' Member order is the dictionary's enumeration order.
                        For Each _listTwUser As twtUser In .Members.Values

                            If bShowToolTips Then
                                If _iCount <= 19 Then
                                    _sbToolTip.Append("@" & _listTwUser.Handle & vbCrLf)
                                End If
                                If _iCount = 20 Then
                                    _sbToolTip.Append("...")
                                End If
                            End If
                            ' The label lists at most five handles and the tooltip twenty; the
                            ' loop exits once both are complete.
                            If _iCount < 5 Then
                                lbListInfo.Text &= vbCrLf & "@" & _listTwUser.Handle
                            End If
                            If _iCount = 5 Then
                                lbListInfo.Text &= vbCrLf & ". . ."
                            End If

                            _iCount += 1
                            If _iCount = 21 Then
                                Exit For
                            End If
                        Next
                        ' This counts the cached members, which can differ from the list's
                        ' MemberCount after a partial read.
                        sbarSpring.Text = "Read list member count: " & .Members.Count.ToString("#,##0")
                        lbListInfo.Text &= vbCrLf & "Network Size: " & .NetworkSize.ToString("#,###")
                        If bShowToolTips Then
                            ' Replaces the general list tooltip from SetTTips with the handles
                            ' collected above.
                            ToolTip1.SetToolTip(lstTUserLists, _sbToolTip.ToString.Trim(vbCr))
                        End If
                    End With
                End If


            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Import Twitter List Button Click Sub"
    ''' <summary>
    ''' Copies the cached members of the selected list into cUsers, skipping IDs already present,
    ''' then adds their rows through SynchUserList. The list must already be cached by the selection
    ''' handler; otherwise the attempt ends with a status message.
    ''' </summary>
    Private Sub cmdImportList_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportList.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If lstTUserLists.SelectedItems.Count = 1 Then

                Dim _sListID As String = lstTUserLists.SelectedItems.Item(0).Name.Trim.ToLower

                If hTagMonitor.CachedUserLists.TwitterListCache.ContainsKey(_sListID) Then
                    Dim _twLST As twtListMembers = hTagMonitor.CachedUserLists.TwitterListCache.Item(_sListID)
                    For Each _member As twtUser In _twLST.Members.Values
                        If Not cUsers.ContainsKey(_member.ID) Then
                            ' Each member enters cUsers as a new twtUser built from the cached
                            ' one.
                            cUsers.Add(_member.ID, New twtUser(_member))
                        End If
                    Next
                Else
                    'probably in process of writing to cache - try again in a second
                    Throw New ApplicationException("List Members read failed (306)")
                End If
            End If

            ' Runs even when no list is selected, which simply resyncs checkboxes with cUsers.
            SynchUserList()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            sbarExMsg.Text = ex.Message
        End Try
    End Sub
#End Region
#Region "Save And Exit Button Sub"
    Private Sub cmdSaveAndExit_Click(sender As Object, e As EventArgs) Handles cmdSaveAndExit.Click
        ' Setting DialogResult on a modally shown form closes it with OK; cUsers already holds
        ' every change made in the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region
#Region "Exit Button Click Event"
    Private Sub picClose_Click(sender As Object, e As EventArgs) Handles picClose.Click
        Try
            ' Closes a modally shown form with Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picClose_MouseDown(sender As Object, e As MouseEventArgs) Handles picClose.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The close button swaps images for press, hover and leave; leaving restores the
                ' normal image.
                picClose.Image = My.Resources.ExitSquare50_MClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picClose_MouseEnter(sender As Object, e As EventArgs) Handles picClose.MouseEnter
        Try
            picClose.Image = My.Resources.ExitSquare50_MOver()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picClose_MouseLeave(sender As Object, e As EventArgs) Handles picClose.MouseLeave
        Try
            picClose.Image = My.Resources.ExitSquare50()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "lists View Draw Subitem Sub"
    ''' <summary>
    ''' Shared by both list views; each header is painted with bold, centered, slate-gray text.
    ''' </summary>
    Private Sub lstUsers_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles lstUsers.DrawColumnHeader, lstTUserLists.DrawColumnHeader
        Try
            Dim llstView As ListView = CType(sender, ListView)

            Dim sFormat3 As New StringFormat

            sFormat3.Alignment = StringAlignment.Center
            sFormat3.LineAlignment = StringAlignment.Center

            e.DrawBackground()

            Dim sFont As Font = New Font(llstView.Font.Name, llstView.Font.Size, FontStyle.Bold)
            Dim lfont As New Font("Seqoe UI", 8, FontStyle.Regular)
            'Adjust font Name for lower versions OS 
            Select Case lfont.Name
                Case "Segoe"
                    sFont = New Font("Seqoe", llstView.Font.Size, FontStyle.Bold)
            End Select

            e.Graphics.DrawString(e.Header.Text, sFont, Brushes.LightSlateGray, e.Bounds, sFormat3)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Friend so it can be called again after bShowToolTips changes; the False branch sets every
    ''' text to empty, which removes the tooltips.
    ''' </summary>
    Friend Sub SetTTips()
        Try
            If bShowToolTips Then
                ToolTip1.SetToolTip(lbDragBar, "Move Window." & vbCrLf & vbCrLf & _
                                    "To move the Wizard window - press the left mouse button and drag the window to a new location.")
                ToolTip1.SetToolTip(txNewUser, "User's Twitter Name." & vbCrLf & vbCrLf & _
                                    "Enter user's twitter handle to search for user record. Follow the handle with a space " & vbCrLf & _
                                    "or click on 'Validate User' button, to check the user name. Once the user is validated you can " & vbCrLf & _
                                    "Add/Remove user using buttons below.")
                ToolTip1.SetToolTip(picValidateUser, "Validate User Handle." & vbCrLf & vbCrLf & _
                                    "Click here to validate entered user's Twitter record.")
                ToolTip1.SetToolTip(cmdAddUser, "Add User." & vbCrLf & vbCrLf & _
                                    "Click here to add entered user's name to the 'Show Tweets Only From' list.")
                ToolTip1.SetToolTip(cmdRemUser, "Remove User." & vbCrLf & vbCrLf & _
                                    "Click here to remove selected user's name from the 'Show Tweets Only From' list.")
                ToolTip1.SetToolTip(cmdSaveAndExit, "Save And Exit." & vbCrLf & vbCrLf & _
                                    "Save changes to the 'Show Tweets Only From' list and close the 'User List Manager'.")
                ' This text is replaced by member handles when a list is selected, and
                ' PopulateUserLists clears it.
                ToolTip1.SetToolTip(lstTUserLists, "Twitter User's Lists." & vbCrLf & vbCrLf & _
                                    "Select any of your Twitter Lists to import members to the 'Show Tweets Only From' list. " & vbCrLf & _
                                    "When you select a list you should see up to 5 first list members and the list's network size " & vbCrLf & _
                                    "(total of the members' followers). Once a list is selected use 'Import Twitter List' button " & vbCrLf & _
                                    "to import the list members.")

                ToolTip1.SetToolTip(cmdImportList, "Import Twitter List." & vbCrLf & vbCrLf & _
                                    "Click here to import all selected Twitter list members into the 'Show Tweets Only From' list.")
                ToolTip1.SetToolTip(picClose, "Exit." & vbCrLf & vbCrLf & _
                                    "Close the 'User List Manager' without saving any changes.")
                ToolTip1.SetToolTip(lstUsers, "Select Users." & vbCrLf & vbCrLf & _
                                    "Mark a check box in the 'SHOW' column to include tweets from a user. " & vbCrLf & _
                                    "Use context menu (right button click) to Check/Uncheck All users or to Clear the list.")
            Else
                ToolTip1.SetToolTip(lbDragBar, "")
                ToolTip1.SetToolTip(txNewUser, "")
                ToolTip1.SetToolTip(picValidateUser, "")
                ToolTip1.SetToolTip(cmdAddUser, "")
                ToolTip1.SetToolTip(cmdRemUser, "")
                ToolTip1.SetToolTip(cmdSaveAndExit, "")
                ToolTip1.SetToolTip(lstTUserLists, "")
                ToolTip1.SetToolTip(cmdImportList, "")
                ToolTip1.SetToolTip(picClose, "")
                ToolTip1.SetToolTip(lstUsers, "")

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Set only by SynchUserList; ReloadUsers does not set it.
    ''' </summary>
    Private bSynchUList As Boolean = False 'used to block event loop when synching user list to user control

    ''' <summary>
    ''' Both list views are owner-drawn, so every cell is painted here. Selected rows get a vertical
    ''' slate gradient with pale text, and other rows get white with dark text. Because owner
    ''' drawing replaces the default painting, the checkbox has to be drawn here too.
    ''' </summary>
    Private Sub lstUsers_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs) Handles lstUsers.DrawSubItem, lstTUserLists.DrawSubItem
        Try
            Dim lstV As ListView = CType(sender, ListView)

            'Make first draw subitem the same as the rectangle
            Dim rc As Rectangle
            If e.Bounds.X = 0 Then
                rc = New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
            Else
                rc = e.Bounds
            End If

            If e.Item.Selected Then
                Dim bottom = Color.LightSlateGray
                Dim top = Color.DarkSlateGray

                Using brush As Brush = New Drawing2D.LinearGradientBrush(rc, bottom, top, Drawing2D.LinearGradientMode.Vertical), fnt As New Font(lstV.Font.Name, lstV.Font.Size, FontStyle.Regular)
                    e.Graphics.FillRectangle(brush, rc)
                    e.Graphics.DrawString(e.SubItem.Text, fnt, Brushes.PaleTurquoise, rc)
                End Using
            Else
                Using brush As Brush = New SolidBrush(Color.White), fnt As New Font(lstV.Font.Name, lstV.Font.Size, FontStyle.Regular)
                    e.Graphics.FillRectangle(brush, rc)
                    e.Graphics.DrawString(e.SubItem.Text, fnt, Brushes.DarkSlateGray, rc)
                End Using
            End If

            If lstV.CheckBoxes Then
                ' The checkbox is drawn only in the cell starting at X 0, placed 5 px in and 1 px
                ' down, 15 by 15 px. A checked item gets the Checked state, and any other item
                ' gets the Flat state.
                If e.SubItem.Bounds.X = 0 Then
                    Dim rcCheckBox As Rectangle = e.Bounds
                    rcCheckBox.Width = 15
                    rcCheckBox.Height = 15

                    If (e.Item.Checked) Then
                        ControlPaint.DrawCheckBox(e.Graphics, rcCheckBox.X + 5, rcCheckBox.Y + 1, rcCheckBox.Width, rcCheckBox.Height, ButtonState.Checked)
                    Else
                        ControlPaint.DrawCheckBox(e.Graphics, rcCheckBox.X + 5, rcCheckBox.Y + 1, rcCheckBox.Width, rcCheckBox.Height, ButtonState.Flat)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Get Twitter Twitter_User by UserORScreen Name ID Function - returns twitterizer twt_user object"
    ''' <summary>
    ''' Fetches a user by ID from Twitter with tokens built from hTagMonitor.UserAuthInfo. On
    ''' refusal with 20 or fewer calls left, on a failed response or on any exception, it returns a
    ''' new empty TwitterUser, so callers test Id = 0. The untyped parameter accepts grUserInfo.Tag
    ''' directly and is converted with CDec.
    ''' </summary>
    Private Function GetTUserByID(ByVal ulUserID) As Twitterizer.TwitterUser

        Dim _tUser As Twitterizer.TwitterUser
        Try


            If hTagMonitor.MyRateLimit180.CurrentRateLimit > 20 Then

                Dim tTokens As New Twitterizer.OAuthTokens

                With hTagMonitor.UserAuthInfo
                    ' An empty token secret throws; the catch turns this into the empty user.
                    If .UserAccessToken.TokenSecret.Trim.Length = 0 Then
                        Throw New ApplicationException("Invalid User Credentials (3227)")
                    End If
                    tTokens.AccessToken = .UserAccessToken.Token
                    tTokens.AccessTokenSecret = .UserAccessToken.TokenSecret
                    tTokens.ConsumerKey = .AppAccessKey
                    tTokens.ConsumerSecret = .AppAccessSecret
                End With


                Dim sWebResp As Twitterizer.TwitterResponse(Of Twitterizer.TwitterUser) = Twitterizer.TwitterUser.Show(tTokens, CDec(ulUserID))
                hTagMonitor.RateLimitUpdate_Remote(sWebResp.RateLimiting)
                If sWebResp.Result = RequestResult.Success Then
                    _tUser = sWebResp.ResponseObject
                Else
                    _tUser = New Twitterizer.TwitterUser
                End If
            Else
                sbarExMsg.Text = "About to reach the Twitter Rate Limit - please wait a few minutes and try again (426)"
                _tUser = New Twitterizer.TwitterUser
            End If
        Catch ex As Exception
            _tUser = New Twitterizer.TwitterUser
        End Try
        Return _tUser
    End Function
#End Region
#Region "Populate User Info"
    ''' <summary>
    ''' Shows a user in the info panel and stores the ID in grUserInfo.Tag, which cmdAddUser_Click
    ''' and cmdRemUser_Click read. Remove is enabled only for a user already in cUsers, and Add only
    ''' for one not in it. Both stay off for ID 0.
    ''' </summary>
    Private Function PopulateUserInfo(ByVal tUser As twtUser) As Boolean
        Try
            ' Load downloads the image synchronously; a failure goes to the catch, which empties
            ' the panel and returns False.
            picTwtUser.Load(tUser.ImageURL)
            lbUserInfo.Text = "@" & tUser.Handle & vbCrLf
            lbUserInfo.Text &= tUser.ProfileInfo
            grUserInfo.Tag = tUser.ID
            cmdRemUser.Enabled = tUser.ID > 0 AndAlso cUsers.ContainsKey(tUser.ID)
            cmdAddUser.Enabled = tUser.ID > 0 AndAlso Not cmdRemUser.Enabled

            Return True
        Catch ex As Exception
            ClearUserInfo()
            Return False
        End Try
    End Function
#End Region
#Region "Clear User Info"
    ''' <summary>
    ''' Resetting Tag to 0 makes cmdRemUser_Click do nothing until another user is shown.
    ''' </summary>
    Private Sub ClearUserInfo()
        Try
            picTwtUser.Image = My.Resources.TUserAvatar01()
            lbUserInfo.Text = ""
            grUserInfo.Tag = 0
            cmdRemUser.Enabled = False
            cmdAddUser.Enabled = False
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Selected Index Changed Sub"
    Private Sub lstUsers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstUsers.SelectedIndexChanged
        Try
            ' Clearing first means a deselection leaves the panel empty.
            ClearUserInfo()
            If lstUsers.SelectedItems.Count = 1 Then
                ' Writing "@handle " with the trailing space makes txNewUser_TextChanged look the
                ' user up in cUsers and fill the info panel, which enables Remove User.
                With cUsers(lstUsers.SelectedItems.Item(0).Name) 'Get Twitter User data        
                    ' A user with an empty handle leaves the panel cleared.
                    If .Handle.Length > 0 Then
                        txNewUser.Text = "@" & .Handle & " "
                    End If
                End With
            End If

        Catch ex As Exception
            ClearUserInfo()
        End Try
    End Sub
    ''' <summary>
    ''' Ignores checkbox changes made during SynchUserList; clicks by the user go on to
    ''' CheckForDeSelect.
    ''' </summary>
    Private Sub lstUsers_ItemChecked(sender As Object, e As EventArgs) Handles lstUsers.ItemChecked
        If Not bSynchUList Then
            CheckForDeSelect()
        End If
    End Sub
    ''' <summary>
    ''' Copies the checked state of every row, not only the changed one, into the matching cUsers
    ''' entry, then refreshes the header count.
    ''' </summary>
    Private Sub CheckForDeSelect()
        Try
            For Each litem As ListViewItem In lstUsers.Items
                cUsers(litem.Name).ShowTweets = litem.Checked
            Next
            lstUsers.Columns.Item(1).Text = "USER NAME (" & lstUsers.CheckedItems.Count.ToString & " of - " & lstUsers.Items.Count.ToString & " Checked)"
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Write New Text To User Control Filed Sub"
    ''' <summary> 
    ''' Formats/Checks input in user control text field 
    ''' </summary> 
    Private Sub txNewUser_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txNewUser.TextChanged
        ' Works as a small state machine on txNewUser. Empty text becomes "@" with the caret after
        ' it. Text without "@" gets the prefix. Text ending in a space starts a lookup, first in
        ' cUsers by case-insensitive handle and then on Twitter. Setting Text here raises this
        ' handler again; the nested call sees text that starts with "@" and has no trailing space,
        ' so it only updates the validate icon.
        Try

            If txNewUser.Text.Trim.Length = 0 Then
                txNewUser.Text = "@"
                txNewUser.SelectionStart = 1
            Else
                If Not txNewUser.Text.Trim.StartsWith("@") Then
                    ClearUserInfo()
                    txNewUser.Text = "@" & txNewUser.Text.Trim
                    txNewUser.SelectionStart = txNewUser.Text.Length
                Else
                    If txNewUser.Text.EndsWith(" ") Then
                        ClearUserInfo()

                        ' 0 means no match in cUsers, so a user with ID 0 can never be found by
                        ' this loop.
                        Dim _userIndex As ULong = 0
                        For Each _uID As ULong In cUsers.Keys
                            ' "@Alice " is trimmed and loses its "@", so it matches a stored
                            ' handle of "alice".
                            If cUsers(_uID).Handle.ToLower = txNewUser.Text.Trim.Substring(1).ToLower Then
                                _userIndex = _uID
                                Exit For
                            End If
                        Next

                        If _userIndex > 0 Then
                            PopulateUserInfo(cUsers(_userIndex))
                        Else
                            ' A returned user with an empty ScreenName counts as not found.
                            Dim oTUser As Twitterizer.TwitterUser = hTagMonitor.GetTUserByScreenName(txNewUser.Text.Trim.Substring(1))
                            If oTUser.ScreenName.Length > 0 Then
                                PopulateUserInfo(New twtUser(oTUser))
                            Else
                                ClearUserInfo()
                            End If
                        End If

                    End If
                End If
            End If

            ' The validate button is enabled for more than two trimmed characters: "@ab" enables
            ' it and "@a" does not.
            If txNewUser.Text.Trim.Length > 2 Then
                picValidateUser.Image = My.Resources.CheckSquare50Green()
                picValidateUser.Enabled = True
            Else
                picValidateUser.Image = My.Resources.CheckSquare50Green_Inactive()
                picValidateUser.Enabled = False
            End If

        Catch ex As Exception
            ClearUserInfo()
        End Try
    End Sub

#End Region
#Region "Remove User From Screen List Button Click Sub"
    Private Sub cmdRemUser_Click(sender As Object, e As EventArgs) Handles cmdRemUser.Click
        Try
            Dim _sUserName As String = ""
            ' The ID comes from the info panel, so only the user currently shown there can be
            ' removed.
            Dim _uID As ULong = grUserInfo.Tag
            If _uID > 0 AndAlso cUsers.ContainsKey(_uID) Then
                _sUserName = cUsers(_uID).Handle


                cUsers.Remove(_uID)
                ' A single space trims to empty, so TextChanged resets the box to "@".
                txNewUser.Text = " "
                ' ReloadUsers is used because SynchUserList would leave the removed user's row in
                ' place.
                ReloadUsers()

                sbarExMsg.Text = "User: @" & _sUserName & " Removed From List"
            End If

        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub
#End Region
#Region "Add User From Screen List Button Click Sub"
    Private Sub cmdAddUser_Click(sender As Object, e As EventArgs) Handles cmdAddUser.Click
        Try
            ' The user is fetched again by ID rather than taken from the panel, which uses one API
            ' call and respects GetTUserByID's limit of 20.
            Dim oUser As Twitterizer.TwitterUser = GetTUserByID(grUserInfo.Tag)
            ' A failed or refused lookup gives an empty user, which is not added.
            If oUser.Id = 0 Then Exit Sub

            If Not cUsers.ContainsKey(oUser.Id) Then
                cUsers.Add(oUser.Id, New twtUser(oUser))
                ReloadUsers()
                ClearUserInfo()
                lstUsers.SelectedItems.Clear()
                ' Selecting the new row raises lstUsers_SelectedIndexChanged, which writes
                ' "@handle " and fills the panel; the row is found by its ID text and scrolled
                ' into view.
                lstUsers.Items(oUser.Id.ToString).Selected = True
                lstUsers.Items(oUser.Id.ToString).EnsureVisible()
            Else
                sbarExMsg.Text = "User Already Included"
            End If
            ' TextChanged turns the empty text into "@"; the panel filled by the selection stays
            ' as it is.
            txNewUser.Text = ""

        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "User Control Context Menu Clicks"
    ''' <summary>
    ''' Flags change in cUsers first; SynchUserList then sets the checkboxes while bSynchUList
    ''' suppresses write-back.
    ''' </summary>
    Private Sub ctmnuULCheckAll_Click(sender As Object, e As EventArgs) Handles ctmnuULCheckAll.Click
        Try
            For Each _user As ULong In cUsers.Keys
                cUsers(_user).ShowTweets = True
            Next

            SynchUserList()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctmnuULUnCheckAll_Click(sender As Object, e As EventArgs) Handles ctmnuULUnCheckAll.Click
        Try

            For Each _user As ULong In cUsers.Keys
                cUsers(_user).ShowTweets = False
            Next

            SynchUserList()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctmnuULRemoveAll_Click(sender As Object, e As EventArgs) Handles ctmnuULRemoveAll.Click
        Try
            ' A new dictionary is assigned to cUsers instead of the existing one being emptied;
            ' ReloadUsers then clears every row.
            cUsers = New Dictionary(Of ULong, twtUser)
            ReloadUsers()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Validate User By Using Button"
    Private Sub picValidateUser_Click(sender As Object, e As EventArgs) Handles picValidateUser.Click
        Try
            If txNewUser.Text.Trim.Length = 0 Then
                txNewUser.Text = "@"
                Throw New ApplicationException("Invalid User Name (498)")
            End If
            If Not txNewUser.Text.Trim.StartsWith("@") Then
                ' Setting Text here raises TextChanged, which sees the prefix and does no lookup
                ' itself.
                txNewUser.Text = "@" & txNewUser.Text.Trim
            Else
                If txNewUser.Text.Trim = "@" Then
                    Throw New ApplicationException("Invalid User Name (502)")
                End If
            End If

            Dim oTUser As Twitterizer.TwitterUser = hTagMonitor.GetTUserByScreenName(txNewUser.Text.Trim.Substring(1))
            If oTUser.ScreenName.Length > 0 Then
                PopulateUserInfo(New twtUser(oTUser))
            Else
                ClearUserInfo()
            End If

            txNewUser.SelectionStart = txNewUser.Text.Length + 1

        Catch ex As Exception
            ' Any failure resets the box to "@" and reports the message in the status bar.
            txNewUser.Text = "@"
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    Private Sub picValidateUser_MouseDown(sender As Object, e As MouseEventArgs) Handles picValidateUser.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Press, hover and leave swap the validate button images; leaving restores the
                ' active image.
                picValidateUser.Image = My.Resources.CheckSquare50Green_MClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picValidateUser_MouseEnter(sender As Object, e As EventArgs) Handles picValidateUser.MouseEnter
        Try
            picValidateUser.Image = My.Resources.CheckSquare50Green_MOver()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picValidateUser_MouseLeave(sender As Object, e As EventArgs) Handles picValidateUser.MouseLeave
        Try
            picValidateUser.Image = My.Resources.CheckSquare50Green()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Drag Form Functions"
    ''' <summary>
    ''' Drag state: pntMStart is the screen point where the press began, and pntFStart is the form's
    ''' location at that moment.
    ''' </summary>
    Private bDrag As Boolean = False
    Private pntMStart As Point
    Private pntFStart As Point

    Private Sub lbDragBar_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                bDrag = True
                ' Screen coordinates are used so the offset stays correct while the form moves
                ' under the cursor.
                pntMStart = lbDragBar.PointToScreen(New Point(e.X, e.Y))
                pntFStart = Me.Location
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbDragBar_MouseMove(sender As Object, e As MouseEventArgs) Handles lbDragBar.MouseMove
        Try
            If bDrag Then
                Dim pntC As Point = lbDragBar.PointToScreen(New Point(e.X, e.Y))
                Dim dX As Integer = pntC.X - pntMStart.X
                ' The new position is the start location plus the cursor's screen offset: a press
                ' at (500,300) with the form at (100,100), moved to (520,290), puts the form at
                ' (120,90).
                Me.Left = pntFStart.X + dX
                Dim dY As Integer = pntC.Y - pntMStart.Y
                Me.Top = pntFStart.Y + dY
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbDragBar_MouseUp(sender As Object, e As MouseEventArgs) Handles lbDragBar.MouseUp
        Try

            ' Releasing the button ends the drag, so later mouse moves no longer move the form.
            bDrag = False

        Catch ex As Exception
            bDrag = False
            Me.Opacity = 1
        End Try
    End Sub

    Private Sub grUserLists_Enter(sender As Object, e As EventArgs) Handles grUserLists.Enter

    End Sub

    Private Sub lbDragBar_Click(sender As Object, e As EventArgs) Handles lbDragBar.Click

    End Sub

    Private Sub grUserInfo_Enter(sender As Object, e As EventArgs) Handles grUserInfo.Enter

    End Sub
#End Region
End Class
