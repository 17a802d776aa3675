' Runs the main form's user list view, its custom tweet scrollbar, and the mouse events raised by
' the buttons on each tweet panel. The add-user wizard gets OAuth tokens and a new dictionary
' copied from SearchUserList. On OK, that dictionary replaces the form's list and SynchUserList
' rebuilds the list view; check changes then flow back into each user's ShowTweets flag. Scrolling
' goes through ScrollTweets, CalcScrollTweet and LoadTweets, and the thumb picScroll sits inside
' the track panScroll in proportion to the scroll position. A thumb drag keeps its state in
' bTScroll, pntScrollMStart, pntScrollFStart and iScrollTo, which MouseDown sets, MouseMove
' updates and MouseUp consumes; tweet buttons are told apart by the first eight letters of their
' name, and each tweet panel's Tag holds its twtTweet.
Imports hashTag_Monitor.modSearch
Imports hashTag_Monitor.clsRateLimit
Imports System.Threading
Imports Twitterizer

Imports hashTag_Monitor.clsEnums


Partial Public Class hTagMonitor
    Inherits System.Windows.Forms.Form


    '-------------------------------------------------------------------------------------------------
#Region "SHOW TWEET USERS LISTVIEW Control - FUNCTIONS And SUBS"

    ''' <summary>
    ''' Puts back the resting button image when the pointer leaves; any failure while loading the
    ''' resource is swallowed.
    ''' </summary>
    Private Sub picAddUsers_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAddUsers.MouseLeave
        Try
            Me.picAddUsers.Image = My.Resources.btnTwtUser26
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the add-user wizard with the signed-in user's tokens and a fresh dictionary built from
    ''' SearchUserList, so the form's own dictionary is only replaced if the wizard returns OK.
    ''' </summary>
    Private Sub picAddUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAddUsers.Click

        Try

            ' EASY 'Twitter OAuth TOKENS OBJECT (2045
            '-------------------------------------------------------------------------
            Dim oAppTokens As New Twitterizer.OAuthTokens

            ' The token object combines the user's access token and secret with the application's
            ' consumer key and secret, all read from UserAuthInfo.
            With Me.UserAuthInfo
                oAppTokens.AccessToken = .UserAccessToken.Token
                oAppTokens.AccessTokenSecret = .UserAccessToken.TokenSecret
                oAppTokens.ConsumerKey = .AppAccessKey
                oAppTokens.ConsumerSecret = .AppAccessSecret
            End With

            ' SET ADD USER WIRARD FORM (2016
            '--------------------------------------------------------------------------------
            addUserWizard.tTokens = oAppTokens
            addUserWizard.bShowToolTips = Me.chkShowTTips.Checked
            addUserWizard.oCurrentTUser = Me.CurrentTwitterUser
            ' A new dictionary is created on every click and filled entry by entry below, so the
            ' wizard never holds the form's dictionary object itself.
            addUserWizard.cUsers = New Dictionary(Of ULong, twtUser)

            ' Each key is read as Long and added under the same value to the wizard's ULong-keyed
            ' dictionary.
            For Each lResult As Long In Me.SearchUserList.Keys
                addUserWizard.cUsers.Add(lResult, Me.SearchUserList(lResult))
            Next

            ' On OK the wizard's dictionary becomes SearchUserList, and the list view is emptied
            ' before SynchUserList rebuilds it; any other result leaves list and view as they
            ' were.
            If addUserWizard.ShowDialog = Windows.Forms.DialogResult.OK Then

                Me.SearchUserList = addUserWizard.cUsers
                Me.lstUsers.Items.Clear()
                Me.SynchUserList()

            End If

            ' The wizard is disposed after each use, whatever the dialog result.
            addUserWizard.Dispose()


        Catch ex As Exception
            ' Errors from building the tokens or running the wizard are shown in the status bar
            ' instead of being raised.
            Me.sbarExMsg.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Owner-draws each column header: default background first, then the header text in light
    ''' slate gray, centred horizontally and vertically within the header bounds.
    ''' </summary>
    Private Sub lstUsers_DrawColumnHeader(sender As Object, e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) _
        Handles lstUsers.DrawColumnHeader

        Try

            Dim lvwOwner As ListView = sender
            Dim LvwstrFrmt As New StringFormat
            LvwstrFrmt.Alignment = StringAlignment.Center
            LvwstrFrmt.LineAlignment = StringAlignment.Center

            e.DrawBackground()

            ' The bold font takes the list view's own font name and size, so headers match the
            ' rows in face and size.
            Dim Fnt As New Font(lvwOwner.Font.Name, lvwOwner.Font.Size, FontStyle.Bold)    'NOTICE CREATION of the FONT based on ListView font being used
            Dim t As New Font("Seqoe UI", 8, FontStyle.Regular)                            'CREATE AN OBJECT
            If t.Name = "Segoe" Then Fnt = New Font("Seqoe", lvwOwner.Font.Size, FontStyle.Bold)

            e.Graphics.DrawString(e.Header.Text, Fnt, Brushes.LightSlateGray, e.Bounds, LvwstrFrmt)
            ' All three GDI objects made for this header are released here, since this handler
            ' runs on every header repaint.
            Fnt.Dispose() : t.Dispose() : LvwstrFrmt.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Owner-draws every cell: a vertical gradient behind selected rows, plain white otherwise, the
    ''' cell text on top, and a check box over the first column.
    ''' </summary>
    Private Sub lstUsers_DrawSubItem(sender As Object, e As System.Windows.Forms.DrawListViewSubItemEventArgs) _
        Handles lstUsers.DrawSubItem

        Try


            Dim lvwOwner As ListView = sender, lvwrct As Rectangle
            Dim clr1, clr2 As Color, linGrBrush As Brush

            ' Both branches give a rectangle equal to e.Bounds, so the fill and the text always
            ' cover the whole cell.
            If e.Bounds.X = 0 Then
                lvwrct = New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
            Else
                lvwrct = e.Bounds
            End If

            ' Selected rows run from LightSlateGray at the top to DarkSlateGray at the bottom with
            ' pale turquoise text; unselected rows get dark slate gray text on white.
            If e.Item.Selected = True Then

                clr1 = Color.LightSlateGray
                clr2 = Color.DarkSlateGray
                linGrBrush = New Drawing2D.LinearGradientBrush(lvwrct, clr1, clr2, Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(linGrBrush, lvwrct)
                linGrBrush.Dispose()
                ' The Using block disposes the per-cell font as soon as the text is drawn.
                Using fntItem As New Font(lvwOwner.Font.Name, lvwOwner.Font.Size, FontStyle.Regular)
                    e.Graphics.DrawString(e.SubItem.Text, fntItem, Brushes.PaleTurquoise, lvwrct)
                End Using

            Else

                Dim backColor As Color = Color.White
                Dim backBrush As Brush = New SolidBrush(backColor)
                e.Graphics.FillRectangle(backBrush, lvwrct)
                backBrush.Dispose()
                Using fntItem As New Font(lvwOwner.Font.Name, lvwOwner.Font.Size, FontStyle.Regular)
                    e.Graphics.DrawString(e.SubItem.Text, fntItem, Brushes.DarkSlateGray, lvwrct)
                End Using

            End If

            ' Only a cell whose left edge is at x = 0 gets the box, drawn 15 by 15 pixels, 5
            ' pixels right of and 1 pixel below the cell's top-left corner.
            If e.SubItem.Bounds.X = 0 Then

                Dim crct As Rectangle = e.Bounds
                crct.Width = 15
                crct.Height = 15

                ' The box mirrors Item.Checked: the Checked state when ticked, the Flat state
                ' otherwise.
                If e.Item.Checked Then
                    ControlPaint.DrawCheckBox(e.Graphics, crct.X + 5, crct.Y + 1, crct.Width, crct.Height, ButtonState.Checked)
                Else
                    ControlPaint.DrawCheckBox(e.Graphics, crct.X + 5, crct.Y + 1, crct.Width, crct.Height, ButtonState.Flat)
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' While bSynchUList is True, check changes are ignored; otherwise every item's check state is
    ''' copied back to the user list.
    ''' </summary>
    Private Sub lstUsers_ItemChecked(sender As Object, e As System.EventArgs) Handles lstUsers.ItemChecked

        If Not bSynchUList Then
            CheckForDeSelect()
        End If

    End Sub

    ''' <summary>
    ''' Copies each item's check state into ShowTweets of the SearchUserList entry whose key matches
    ''' the item's Name. It then enables and ticks the user filter only if at least one user is
    ''' checked, and rewrites the header with the counts.
    ''' </summary>
    Private Sub CheckForDeSelect()

        Try

            Dim bHasCheck As Boolean = False

            For Each sItem As ListViewItem In Me.lstUsers.Items()
                ' The string Name is used as the dictionary key; if the lookup fails, the Catch
                ' ends the loop and the items after it are not copied.
                Me.SearchUserList(sItem.Name).ShowTweets = sItem.Checked
                ' The OR keeps bHasCheck True once any single user has ShowTweets set.
                bHasCheck = bHasCheck Or Me.SearchUserList(sItem.Name).ShowTweets
            Next

            Me.chkFilterUsers.Enabled = bHasCheck
            ' Unchecking every user both disables and clears the filter box; checking any user
            ' turns it back on.
            Me.chkFilterUsers.Checked = bHasCheck
            ' For example, 12 items with 3 checked gives "USER NAME   (12 Users - 3 Checked)".
            Me.lstUsers.Columns(1).Text = "USER NAME   (" & Me.lstUsers.Items.Count.ToString & " Users" & " - " & Me.lstUsers.CheckedItems.Count.ToString & " Checked)"

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Estimates whether a vertical scrollbar is needed by multiplying the item count by the first
    ''' item's height. For example, 10 items of 17 pixels is 170, so a list 150 pixels high returns
    ''' True; an empty list or any error returns False.
    ''' </summary>
    Private Function lstViewVScrollBarVisible(ctrlList As ListView) As Boolean
        Try
            If ctrlList.Items.Count > 0 Then
                Return ctrlList.Items.Count * ctrlList.Items.Item(0).Bounds.Height > ctrlList.Bounds.Height
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region
    '-------------------------------------------------------------------------------------------------


#Region "TWEET SCROLLING - FUNCTIONS AND SUBS"

    ''' <summary>
    ''' Empty on purpose; dragging is carried by MouseDown, MouseMove and MouseUp.
    ''' </summary>
    Private Sub picScroll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picScroll.Click

        '' REQUIRES initial mouse_down event to 'lock' the error to the parent pannel.  It then needs to Turn OFF
        ''   this event and use MouseMove.

    End Sub

    ''' <summary>
    ''' Starts a thumb drag on the left button, and only when more tweets are loaded than there are
    ''' panels, since otherwise nothing can scroll.
    ''' </summary>
    Private Sub picScroll_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScroll.MouseDown

        Try
            ' The drag starts on the thumb; MouseMove carries it and MouseUp loads the tweet it
            ' points at.
            If e.Button = Windows.Forms.MouseButtons.Left AndAlso Me.LoadedTweets.Count > Me.TweetPanels.Count Then
                Me.bTScroll = True
                ' The mouse start is kept in screen coordinates and the thumb start as its
                ' location, so MouseMove can shift the thumb by the mouse's travel.
                Me.pntScrollMStart = Me.picScroll.PointToScreen(New Point(e.X, e.Y))
                Me.pntScrollFStart = Me.picScroll.Location
                ' iScrollTo is set at once, so a press and release without movement still has a
                ' target position.
                Me.iScrollTo = CalcScrollTweet()
            End If
        Catch ex As Exception
            ' A failure while starting clears the flag, so later MouseMove and MouseUp events do
            ' nothing.
            Me.bTScroll = False
        End Try

    End Sub

    Private Sub picScroll_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScroll.MouseMove

        Try
            If Me.bTScroll Then
                ' Screen coordinates, since the thumb moves under the mouse; the thumb stays
                ' within the track.
                Dim pntPos As Point = Me.picScroll.PointToScreen(New Point(e.X, e.Y))
                ' The new top is the thumb's start top plus the mouse's vertical travel: a thumb
                ' that started at 40, with the mouse going from screen y 300 to 325, gives 65.
                Dim iTop As Integer = Me.pntScrollFStart.Y + pntPos.Y - Me.pntScrollMStart.Y
                ' Clamped to 0 through panScroll.Height - picScroll.Height; with a 200-pixel track
                ' and a 30-pixel thumb the top stays between 0 and 170.
                Me.picScroll.Top = Math.Max(0, Math.Min(iTop, Me.panScroll.Height - Me.picScroll.Height))
                ' During the drag only the target position changes; tweets are loaded on release.
                Me.iScrollTo = CalcScrollTweet()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Ends a drag: clears bTScroll, calls FadeIn(1), and loads tweets from iScrollTo unless the
    ''' first panel already shows that position, with a wait cursor in between.
    ''' </summary>
    Private Sub picScroll_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScroll.MouseUp

        '' REQUIRES initial mouse_down event to 'lock' the error to the parent pannel.  It then needs to Turn OFF
        ''   this event and use MouseMove.

        Try

            If Me.bTScroll Then

                Me.Cursor = Cursors.WaitCursor
                Me.bTScroll = False
                FadeIn(1)

                Dim lTweetID As Integer = 0

                ' The Tag of the first panel's "lbTUName000" label is compared with iScrollTo, and
                ' LoadTweets runs only when they differ, so releasing at the same place causes no
                ' reload.
                If Me.TweetPanels(0).Visible Then
                    lTweetID = Me.TweetPanels(0).Controls.Item("lbTUName000").Tag
                    If lTweetID <> Me.iScrollTo Then LoadTweets(Me.iScrollTo)
                Else
                    ' With the first panel hidden, position and thumb go back to the top and
                    ' loading starts from 0.
                    Me.iScrollTo = 0
                    Me.picScroll.Top = 0
                    LoadTweets(0)
                End If

                Me.Cursor = Cursors.Default

            End If

        Catch ex As Exception
            ' After a failure the drag is ended and Opacity is set back to 1, since FadeIn may
            ' already have been called.
            Me.bTScroll = False
            Me.Opacity = 1
        End Try

    End Sub

    ''' <summary>
    ''' A click in the track above the thumb pages up, below it pages down, and on the thumb passes
    ''' SCROLL_NONE; the value ScrollTweets returns then sets the thumb's new top.
    ''' </summary>
    Private Sub panScroll_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panScroll.MouseClick

        Try

            Dim ptCursor As New Point(e.X, e.Y)
            Dim ptMid As Point = Me.picScroll.Location
            ' ptTest is the thumb's top-left and ptEnd its bottom-right, so only the cursor's Y is
            ' compared against them.
            Dim ptTest As New Point(ptMid.X, Me.picScroll.Location.Y)
            Dim ptEnd As New Point(Me.picScroll.Location.X + Me.picScroll.Width, Me.picScroll.Location.Y + Me.picScroll.Height)

            Dim lavailScroll As Integer = SCROLL_NONE
            Dim lTScroll As Integer

            If ptCursor.Y < ptTest.Y Then
                lavailScroll = SCROLL_UP
            ElseIf ptCursor.Y > ptEnd.Y Then
                lavailScroll = SCROLL_DOWN
            End If

            ' SCROLL_BY_SCREEN asks ScrollTweets to move one full page of panels.
            lTScroll = ScrollTweets(lavailScroll, SCROLL_BY_SCREEN)     ''Scroll Full Page at a TIME

            Dim TopY As Integer = Me.picScroll.Top
            ' A negative result reloads from 0 and leaves the thumb where it is; 0 puts the thumb
            ' at the top; from loaded minus panels minus 1 upward it goes to the bottom; anything
            ' else is placed proportionally.
            Select Case lTScroll
                Case Is < 0
                    LoadTweets(0)
                Case 0
                    TopY = 0
                Case Is >= Me.LoadedTweets.Count - Me.TweetPanels.Count - 1
                    TopY = Me.panScroll.Height - Me.picScroll.Height
                Case Else
                    ''   TWEET COUNT (LoadedTweets.Count - TweetPanels.Count)
                    ''   ACCOUNTS FOR SCROLL OF EVERY PAGE MOVED (i.e. Tweets *not* on Current Screen)
                    ''   SO SCROLL PROPORTIONATELY TO EACH TWEET
                    TopY = lTScroll * (Me.panScroll.Height - Me.picScroll.Height) \ (Me.LoadedTweets.Count - Me.TweetPanels.Count)
            End Select

            Me.picScroll.Top = TopY

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets a tooltip giving the page size and direction while the pointer is above or below the
    ''' thumb, and an empty text over the thumb itself.
    ''' </summary>
    Private Sub panScroll_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panScroll.MouseMove

        Try

            If Me.CurrentSrchOptions.ShowToolTips Then

                Dim lpCursor As New Point(e.X, e.Y)
                Dim lpTest As New Point(Me.picScroll.Location.X, Me.picScroll.Location.Y)
                Dim lpEnd As New Point(Me.picScroll.Location.X + Me.picScroll.Width, Me.picScroll.Location.Y + Me.picScroll.Height)
                Dim sScrlMsg As String = ""

                If lpCursor.Y < lpTest.Y Then
                    sScrlMsg = "Scroll " & Me.TweetPanels.Count.ToString & " Tweets UP"
                ElseIf lpCursor.Y > lpEnd.Y Then
                    sScrlMsg = "Scroll " & Me.TweetPanels.Count.ToString & " Tweets DOWN"
                End If

                ' The tooltip is only set when its text changes, not on every mouse move.
                If Me.ToolTip1.GetToolTip(Me.panScroll) <> sScrlMsg Then
                    Me.ToolTip1.SetToolTip(Me.panScroll, sScrlMsg)
                End If
            Else
                ' With tooltips turned off in the search options, the track's tooltip is cleared.
                Me.ToolTip1.SetToolTip(Me.panScroll, "")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mouse wheel handler with no Handles clause, so it runs only when attached with AddHandler. A
    ''' positive Delta scrolls up, and zero or negative scrolls down.
    ''' </summary>
    Private Sub mWheel_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Try

            Dim lavailScroll As Integer = SCROLL_NONE
            Dim lTScroll As Integer

            If e.Delta > 0 Then
                lavailScroll = SCROLL_UP
            Else
                lavailScroll = SCROLL_DOWN
            End If

            ' Three tweets per wheel event, whatever the size of Delta.
            lTScroll = ScrollTweets(lavailScroll, 3)

            Dim TopY As Integer = Me.picScroll.Top

            Select Case lTScroll
                ' Unlike the track click, a negative result leaves before the thumb is touched.
                Case Is < 0
                    LoadTweets(0)
                    Exit Sub
                Case 0
                    TopY = 0
                ' Same thumb mapping as the track click: with a 170-pixel travel, 50 loaded, 10
                ' panels and result 9, the top is 9 * 170 \ 40 = 38.
                Case Is >= Me.LoadedTweets.Count - Me.TweetPanels.Count - 1
                    TopY = Me.panScroll.Height - Me.picScroll.Height
                Case Else
                    ''   TWEET COUNT (LoadedTweets.Count - TweetPanels.Count)
                    ''   ACCOUNTS FOR SCROLL OF EVERY PAGE MOVED (i.e. Tweets *not* on Current Screen)
                    ''   SO SCROLL PROPORTIONATELY TO EACH TWEET
                    TopY = lTScroll * (Me.panScroll.Height - Me.picScroll.Height) \ (Me.LoadedTweets.Count - Me.TweetPanels.Count)
            End Select

            Me.picScroll.Top = TopY

        Catch ex As Exception

        End Try

    End Sub

#End Region


#Region "TWEET CONTROL INCOMING EVENTS"

    ''' <summary>
    ''' The sender's parent panel carries the twtTweet in its Tag, and that tweet's DetailPath is
    ''' handed to Process.Start.
    ''' </summary>
    Private Sub TweetDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim pnTParent As Panel = sender.parent
            Dim oTweet As twtTweet = pnTParent.Tag
            Me.sbarExMsg.Text = ""

            System.Diagnostics.Process.Start(oTweet.DetailPath)
            ' The wait indicator and "Ready" status are reset on both the success and the error
            ' path.
            Me.sbarWait.Visible = False
            Me.sbarStatus.Text = "Ready"

        Catch ex As Exception
            Me.sbarExMsg.Text = ex.Message
            Me.sbarWait.Visible = False
            Me.sbarStatus.Text = "Ready"

        End Try

    End Sub

    ''' <summary>
    ''' Sets hover images for tweet-panel buttons, chosen by the first eight characters of the
    ''' PictureBox name lowercased; a name shorter than eight characters throws and is ignored.
    ''' </summary>
    Private Sub button_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim oPicBox As PictureBox = sender
            Dim sPBName As String = oPicBox.Name.Substring(0, 8).ToLower

            'RETURN OBJ: pTRetDetail
            'RETURN OBJ TAG: tweet_panel
            Select Case sPBName

                ' Both the name and the case labels are lowercased, so matching ignores the case
                ' of the control name.
                Case "picTDeta".ToLower
                    oPicBox.Image = My.Resources.btnInfo26_MOver ''btnInfo26 btnInfo26_MOver
                    Exit Sub

                    'RETURN OBJ: pTReply
                    'RETURN OBJ TAG: tweet_panel
                Case "picTRepl".ToLower
                    oPicBox.Image = My.Resources.btnReply26_MOver    ''btnReply26 btnReply26_MOver

                    'RETURN OBJ: pTFavor
                    'RETURN OBJ TAG: tweet_panel
                Case "picFavor".ToLower
                    Dim pnTParent As Panel = oPicBox.Parent
                    Try
                        ' Favourite shows its favoured image whenever the current user's Id is in
                        ' FavoredBy, else its hover image; a Tag that isn't a twtTweet is
                        ' swallowed by the inner Catch.
                        If CType(pnTParent.Tag, twtTweet).FavoredBy.Contains(Me.CurrentTwitterUser.Id) Then
                            oPicBox.Image = My.Resources.btnFav26_FAVed                  'btnFav26 btnFav26_MOver btnFav26_FAVed
                        Else
                            oPicBox.Image = My.Resources.btnFav26_MOver                 'btnFav26 btnFav26_MOver btnFav26_FAVed
                        End If
                    Catch ex As Exception
                    End Try


                    'RETURN OBJ: pTRetweet
                    'RETURN OBJ TAG: twtTweet (or derived)
                Case "picTRetw".ToLower
                    Dim pnTParent As Panel = oPicBox.Parent
                    Try
                        Dim oTweet As twtTweet = pnTParent.Tag
                        ' On the current user's own tweet the retweet button is disabled and shows
                        ' the disabled image; otherwise it shows the retweeted image or the hover
                        ' image.
                        If oTweet.AuthorID = Me.CurrentTwitterUser.Id Then
                            oPicBox.Enabled = False
                            oPicBox.Image = My.Resources.btnRT26_Disabled           'btnRT26 btnRT26_MOver btnRT26_RTed btnRT26_Disabled
                        ElseIf oTweet.RetweetedBy.Contains(Me.CurrentTwitterUser.Id) Then
                            oPicBox.Image = My.Resources.btnRT26_RTed           'btnRT26 btnRT26_MOver btnRT26_RTed btnRT26_Disabled
                        Else
                            oPicBox.Image = My.Resources.btnRT26_MOver           'btnRT26 btnRT26_MOver btnRT26_RTed btnRT26_Disabled
                        End If
                    Catch ex As Exception
                    End Try

                    'RETURN OBJ: tref
                Case "picRtRef".ToLower
                    oPicBox.Image = My.Resources.btnRefresh26_MOver    'btnRefresh26 btnRefresh26_MOver btnRefresh26_MClick

            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Restores resting images for tweet-panel buttons by the same eight-character name rule;
    ''' favourite and retweet keep their done image while the current user is in FavoredBy or
    ''' RetweetedBy.
    ''' </summary>
    Private Sub button_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim oPicBox As PictureBox = sender
            Dim sPBName As String = oPicBox.Name.Substring(0, 8).ToLower

            'RETURN OBJ: pTRetDetail
            'RETURN OBJ TAG: tweet_panel
            Select Case sPBName
                Case "picTDeta".ToLower
                    oPicBox.Image = My.Resources.btnInfo26 ''btnInfo26 btnInfo26_MOver
                    Exit Sub

                    'RETURN OBJ: pTReply
                    'RETURN OBJ TAG: tweet_panel
                Case "picTRepl".ToLower
                    oPicBox.Image = My.Resources.btnReply26           ''btnReply26 btnReply26_MOver

                    'RETURN OBJ: pTFavor
                    'RETURN OBJ TAG: tweet_panel
                Case "picFavor".ToLower
                    Dim pnTParent As Panel = oPicBox.Parent
                    Try
                        If CType(pnTParent.Tag, twtTweet).FavoredBy.Contains(Me.CurrentTwitterUser.Id) Then
                            oPicBox.Image = My.Resources.btnFav26_FAVed             'btnFav26 btnFav26_MOver btnFav26_FAVed
                        Else
                            oPicBox.Image = My.Resources.btnFav26            'btnFav26 btnFav26_MOver btnFav26_FAVed
                        End If
                    Catch ex As Exception
                    End Try

                    'RETURN OBJ: pTRetweet
                    'RETURN OBJ TAG: twtTweet (or derived)
                Case "picTRetw".ToLower
                    Dim pnTParent As Panel = oPicBox.Parent
                    Try
                        If CType(pnTParent.Tag, twtTweet).RetweetedBy.Contains(Me.CurrentTwitterUser.Id) Then
                            oPicBox.Image = My.Resources.btnRT26_RTed         'btnRT26 btnRT26_MOver btnRT26_RTed btnRT26_Disabled
                        Else
                            oPicBox.Image = My.Resources.btnRT26         'btnRT26 btnRT26_MOver btnRT26_RTed btnRT26_Disabled
                        End If

                    Catch ex As Exception
                    End Try

                    'RETURN OBJ: tref
                Case "picRtRef".ToLower
                    oPicBox.Image = My.Resources.btnRefresh26   'btnRefresh26 btnRefresh26_MOver btnRefresh26_MClick

            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sets pressed images for tweet-panel buttons; favourite and retweet keep their done image if
    ''' the current user already favoured or retweeted the tweet.
    ''' </summary>
    Private Sub button_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim oPicBox As PictureBox = sender
            Dim sPBName As String = oPicBox.Name.Substring(0, 8).ToLower

            'RETURN OBJ: pTRetDetail
            'RETURN OBJ TAG: tweet_panel
            Select Case sPBName
                Case "picTDeta".ToLower
                    oPicBox.Image = My.Resources.btnInfo26_MClick 'btnInfo26 btnInfo26_MOver
                    Exit Sub

                    'RETURN OBJ: pTReply
                    'RETURN OBJ TAG: tweet_panel
                Case "picTRepl".ToLower
                    oPicBox.Image = My.Resources.btnReply26_MClick

                    'RETURN OBJ: pTFavor
                    'RETURN OBJ TAG: tweet_panel
                Case "picFavor".ToLower
                    Dim pnTParent As Panel = oPicBox.Parent
                    Try
                        If CType(pnTParent.Tag, twtTweet).FavoredBy.Contains(Me.CurrentTwitterUser.Id) Then
                            oPicBox.Image = My.Resources.btnFav26_FAVed             'btnFav26 btnFav26_MOver btnFav26_FAVed
                        Else
                            oPicBox.Image = My.Resources.btnFav26_MClick  'btnFav26 btnFav26_MOver btnFav26_FAVed
                        End If
                    Catch ex As Exception
                    End Try


                    'RETURN OBJ: pTRetweet
                    'RETURN OBJ TAG: twtTweet (or derived)
                Case "picTRetw".ToLower
                    Dim pnTParent As Panel = oPicBox.Parent
                    Try
                        If CType(pnTParent.Tag, twtTweet).RetweetedBy.Contains(Me.CurrentTwitterUser.Id) Then
                            oPicBox.Image = My.Resources.btnRT26_RTed             'btnRT26 btnRT26_MOver btnRT26_RTed btnRT26_Disabled
                        Else
                            oPicBox.Image = My.Resources.btnRT26_MClick   'btnRT26 btnRT26_MOver btnRT26_RTed btnRT26_Disabled
                        End If
                    Catch ex As Exception
                    End Try

                    'RETURN OBJ: tref
                Case "picRtRef".ToLower
                    oPicBox.Image = My.Resources.btnRefresh26_MClick  'btnRefresh26 btnRefresh26_MOver btnRefresh26_MClick

            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes one tweet from the API when the sender is a PictureBox, reading the tweet from its
    ''' parent panel's Tag and redrawing that panel afterwards.
    ''' </summary>
    Private Sub TweetReload(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim sTypeName As String = sender.GetType.ToString

            ' The sender's type is matched by comparing type-name strings against a new
            ' PictureBox.
            If sTypeName = (New PictureBox).GetType.ToString Then

                Dim oPicBox As PictureBox = sender

                oPicBox.Image = My.Resources.btnRefresh26_MOver 'btnRefresh26 btnRefresh26_MOver btnRefresh26_MClick

                ' The request goes out only when CurrentRateLimit is above three quarters of
                ' TotalLimit; with TotalLimit 180 that means above 135.
                If Me.MyRateLimit180.CurrentRateLimit > CInt(Me.MyRateLimit180.TotalLimit * 0.75) Then

                    Dim oTweet As twtTweet = sender.parent.Tag

                    ''GET UPDATED INFO ON THE TWEET
                    Dim retAPI As TwitterResponse(Of Twitterizer.TwitterStatus) = _
                        GetTweetDetail(oTweet.ID)

                    ''GENERATE LOCAL RATE LIMIT TRACKING
                    Call RateLimitUpdate_Local(retAPI.RateLimiting)

                    ''REPLACE ALL CONTENT WITH CURRENT INFORMATION RETURNED
                    If retAPI.Result = RequestResult.Success Then
                        ' On success, author name, picture, retweet count and detail path are
                        ' replaced. The current user's Id is added to RetweetedBy or FavoredBy
                        ' when flagged and not yet present; nothing is removed from them here.
                        With retAPI.ResponseObject
                            ''CHECK author screenname, otherwise IN CASE OF USER CHANGE NAME ETC
                            oTweet.AuthorName = .User.ScreenName
                            Try
                                ' If the profile image location can't be read, the picture path is
                                ' set to empty instead of failing the whole refresh.
                                oTweet.AuthorPicPath = .User.ProfileImageLocation
                            Catch exProfImg As Exception
                                oTweet.AuthorPicPath = ""
                            End Try
                            oTweet.RetweetCount = CType(.RetweetCount, Integer)
                            If .Retweeted Then
                                If Not oTweet.RetweetedBy.Contains(Me.CurrentTwitterUser.Id) Then
                                    oTweet.RetweetedBy.Add(Me.CurrentTwitterUser.Id)
                                End If
                            End If
                            If .IsFavorited Then
                                If Not oTweet.FavoredBy.Contains(Me.CurrentTwitterUser.Id) Then
                                    oTweet.FavoredBy.Add(Me.CurrentTwitterUser.Id)
                                End If
                            End If
                            ' The detail path is rebuilt from the current screen name and status
                            ' Id, so it follows an author who has renamed.
                            oTweet.DetailPath = "http://twitter.com/" & _
                                .User.ScreenName & "/status/" & .Id.ToString
                        End With

                        ''CALL SUB TO REPLACE ALLCONTENT IN SPECIFIED PANEL
                        Call SetTweetPanelDetail(oTweet)

                    End If
                Else
                    'ELSE: ALERT USER TO DELAY TO ALLOW LIMIT RESET
                    Me.sbarExMsg.Text = "Twitter Rate Limit almost reached - please wait a few minutes and try again (2227)."
                End If

            End If

        Catch ex As Exception
            Me.sbarExMsg.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Shows the red pressed image when the form's SearchChangeHash differs from sSrchCompHash,
    ''' otherwise the normal one; enter and leave use the same test.
    ''' </summary>
    Private Sub picLoadTweets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLoadTweets.MouseDown

        Try
            Dim oPicBox As PictureBox = sender

            If SrchOptFromForm.SearchChangeHash <> Me.sSrchCompHash Then
                oPicBox.Image = My.Resources.btnRefreshRed26_MClick
            Else
                oPicBox.Image = My.Resources.btnRefresh26_MClick
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub picLoadTweets_MouseEnter(sender As Object, e As System.EventArgs) Handles picLoadTweets.MouseEnter


        Try
            ' bMOverRefresh is True from MouseEnter until MouseLeave.
            Me.bMOverRefresh = True

            Dim oPicBox As PictureBox = sender

            If SrchOptFromForm.SearchChangeHash <> Me.sSrchCompHash Then
                oPicBox.Image = My.Resources.btnRefreshRed26_MOver
            Else
                oPicBox.Image = My.Resources.btnRefresh26_MOver
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub picLoadTweets_MouseLeave(sender As Object, e As System.EventArgs) Handles picLoadTweets.MouseLeave

        Try
            Dim oPicBox As PictureBox = sender

            If SrchOptFromForm.SearchChangeHash <> Me.sSrchCompHash Then
                oPicBox.Image = My.Resources.btnRefreshRed26
            Else
                oPicBox.Image = My.Resources.btnRefresh26
            End If

            Me.bMOverRefresh = False

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Hides the query info labels and starts a new search only when iLicLevel is 1; any other
    ''' level throws, and the message lands in the status bar.
    ''' </summary>
    Private Sub picLoadTweets_Click(sender As Object, e As System.EventArgs) Handles picLoadTweets.Click

        Try
            Me.lbQryInfoHeader.Visible = False
            Me.lbQueryInfo.Visible = False

            If Me.iLicLevel = 1 Then
                StartNewSearch()
            Else
                Throw New ApplicationException("Invalid License Key (1967")
            End If

        Catch ex As Exception
            Me.sbarExMsg.Text = ex.Message

        End Try

    End Sub

#End Region


End Class
