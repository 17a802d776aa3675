' Composes a short status post or reply in a borderless form and sends it with the caller's OAuth
' tokens through Twitterizer's TwitterStatus.Update. Load pre-fills the box with an @name prefix
' and the hash tags, and reads the include-tags and shorten-links choices from the shared
' hTagMonitor.CurrentSrchOptions. Every edit passes through txTwtText_TextChanged, which strips
' leading spaces, line breaks and tabs, swaps each finished link for a short URL, updates the
' characters-left count and gates the Tweet button. The context menu works on the word under the
' caret through FindWordUCursor. The form has no title bar, so a label acts as the drag bar and a
' picture box as the close button.
Imports System.ComponentModel
Imports Twitterizer
Imports System.Drawing.Drawing2D

''' <summary>
''' This is a borderless dialog for a new post or a reply. Set oTokens, lngInReplyTo, sReplyToSName,
''' sIncludeHTags and bIgnoreHTFlag before showing it, because Load reads them.
''' </summary>
Public Class CreateTweet
    Private cCheckedLinks As List(Of String)
    ''' <summary>
    ''' Creates the list on first read, so callers never get Nothing back even after setting it to
    ''' Nothing.
    ''' </summary>
    Public Property CheckedLinks() As List(Of String)
        Get
            If IsNothing(cCheckedLinks) Then cCheckedLinks = New List(Of String)
            Return cCheckedLinks
        End Get
        Set(ByVal value As List(Of String))
            cCheckedLinks = value
        End Set
    End Property
    ''' <summary>
    ''' Passed as InReplyToStatusId when posting; the default 0 is what a plain new post sends.
    ''' </summary>
    Friend lngInReplyTo As Long = 0
    Friend bShowToolTips As Boolean = False
    Friend sReplyToSName As String = ""
    Friend oTokens As OAuthTokens
    ''' <summary>
    ''' Appended to the text in Load unless bIgnoreHTFlag is set, and compared against the text in
    ''' TextChanged so a box holding only these tags keeps Tweet disabled.
    ''' </summary>
    Friend sIncludeHTags As String = ""
    Friend bIgnoreHTFlag As Boolean = False

    ''' <summary>
    ''' The drag bar's MouseDown is wired here with AddHandler, while its MouseMove and MouseUp use
    ''' Handles clauses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler lbDragBar.MouseDown, AddressOf lbDragBar_MouseDown
    End Sub

    ''' <summary>
    ''' Clips the form to a path with 40-pixel-diameter arcs on the two top corners and straight
    ''' lines down to square bottom corners. GraphicsPath links each segment to the one before it.
    ''' Any exception in Load is swallowed, so a failure can leave the text only partly filled.
    ''' </summary>
    Private Sub CreateTweet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim iR As Integer = 40
        Dim gPath As New Drawing2D.GraphicsPath
        Try
            gPath.StartFigure()
            gPath.AddArc(New Rectangle(0, 0, iR, iR), 180, 90)
            gPath.AddLine(iR \ 2, 0, Me.Width - iR, 0)
            gPath.AddArc(New Rectangle(Me.Width - iR, 0, iR, iR), -90, 90)
            gPath.AddLine(Me.Width, iR \ 2, Me.Width, Me.Height)
            gPath.AddLine(Me.Width, Me.Height, 0, Me.Height)
            gPath.CloseFigure()
            Me.Region = New Region(gPath)

            sbarExMsg.Text = ""

            Dim iAt As Integer = 0
            ' Each change to txTwtText.Text below raises TextChanged, so leading spaces are
            ' stripped and the count is refreshed as the box fills.
            If sReplyToSName.Length > 0 Then
                txTwtText.Text = "@" & sReplyToSName & " "

            End If

            ' Setting Checked raises the CheckedChanged handlers, whose inequality guard makes the
            ' write-back to the shared options a no-op here.
            chkTIncludeHashTags.Checked = hTagMonitor.CurrentSrchOptions.IncludeHashTags
            chkTShortenLinks.Checked = hTagMonitor.CurrentSrchOptions.ShortenLinks

            If Not bIgnoreHTFlag Then
                ' Example: a reply to "bob" with tags "#a #b" gives "@bob  #a #b", which becomes
                ' "@bob #a #b " after trimming and one pass of double-space removal. With no reply
                ' name the result starts with a space, which TextChanged strips.
                txTwtText.Text = (txTwtText.Text & " " & sIncludeHTags).TrimEnd().Replace("  ", " ") & " "
            End If

            ' Puts the caret after the trailing space so typing continues at the end.
            txTwtText.SelectionStart = txTwtText.Text.Length 'place Cursor at tweet end

            hTagMonitor.AdjustFonts(Me)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Counts the characters of the text, adding back the space after each split piece except the
    ''' last. Example: "ab cd" splits to "ab" and "cd", giving 3 + 2 = 5. TextChanged shows 140
    ''' minus this value. Whitespace-only text and any exception both count as 0.
    ''' </summary>
    Private Function CalcTweetLength() As Integer
        Try
            Dim x As Integer = 0
            Dim sText As String = txTwtText.Text

            If sText.Trim.Length = 0 Then Return 0

            'Split string array and keep trailing blank spaces
            Dim sAr() As String = txTwtText.Text.Split(" ")
            For i As Integer = 0 To sAr.Length - 1
                If i < sAr.Length - 1 Then sAr(i) = sAr(i) & " "
                x += sAr(i).Length
            Next
            Return x
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub txTwtText_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txTwtText.DoubleClick
        Try
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Suppressing Enter keeps the post on one line. Breaks that arrive by pasting are turned into
    ''' spaces in TextChanged.
    ''' </summary>
    Private Sub txTwtText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txTwtText.KeyDown
        Try
            'Ignore Enter/Return
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txTwtText_SystemColorsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txTwtText.SystemColorsChanged
    End Sub

    ''' <summary>
    ''' Every assignment to txTwtText.Text inside this handler raises it again, so each cleanup step
    ''' also runs on the new text. iSelS keeps the caret's place, moving back one position per
    ''' replacement pass and never below 0.
    ''' </summary>
    Private Sub txTwtText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txTwtText.TextChanged
        Try
            Dim iSelS As Integer = txTwtText.SelectionStart
            Dim bAtEnd As Boolean = txTwtText.SelectionStart = txTwtText.Text.Length

            ' Removes one character per pass until the text starts with a non-space or is empty.
            While txTwtText.Text.Length > 0 AndAlso txTwtText.Text(0) = " " 'Remove spaces at the beginning
                txTwtText.Text = txTwtText.Text.Substring(1)
                If iSelS > 0 Then iSelS -= 1
                txTwtText.SelectionStart = iSelS
            End While

            ' Replace swaps every line feed in one call, so the loop normally runs once. The tab
            ' and carriage-return loops below work the same way.
            While txTwtText.Text.IndexOf(vbLf) > -1 'Remove line breaks
                If iSelS > 0 Then iSelS -= 1
                txTwtText.Text = txTwtText.Text.Replace(vbLf, " ")
                txTwtText.SelectionStart = iSelS
            End While

            While txTwtText.Text.IndexOf(vbTab) > -1 'Remove tabs
                If iSelS > 0 Then iSelS -= 1
                txTwtText.Text = txTwtText.Text.Replace(vbTab, " ")
                txTwtText.SelectionStart = iSelS
            End While

            While txTwtText.Text.IndexOf(vbCr) > -1 'Remove carriage returns
                If iSelS > 0 Then iSelS -= 1
                txTwtText.Text = txTwtText.Text.Replace(vbCr, " ")
                txTwtText.SelectionStart = iSelS
            End While

            ' Runs only when the text ends in two spaces, then collapses each pair across the
            ' whole text in one pass and forces the caret to the end.
            If txTwtText.Text.EndsWith("  ") Then 'Remove duplicate spaces
                txTwtText.Text = txTwtText.Text.Replace("  ", " ")
                bAtEnd = True 'keep the cursor at the end
            End If

            'Shorten Links manually entered by the user.."bit.ly" links are set aside
            If chkTShortenLinks.Checked Then
                ' Each piece gets its space back so that summing lengths yields each word's start
                ' offset, as FindWordUCursor does.
                Dim sAr() As String = txTwtText.Text.Split(" ")
                Dim I As Integer
                For I = 0 To sAr.Length - 1
                    sAr(I) = sAr(I) & " "
                Next

                Dim iI As Integer = 0
                Dim tList As New List(Of twtTweetWord)

                For c As Integer = 0 To sAr.Length - 1
                    tList.Add(New twtTweetWord(sAr(c).Trim, iI, iI + sAr(c).Length))
                    iI += sAr(c).Length
                Next

                For Each T In tList
                    If txTwtText.Text.Length > T.StartIDX + (T.Word.Trim.Length) Then
                        If txTwtText.Text(T.StartIDX + (T.Word.Trim.Length)) = " " Then
                            If Not T.Word.StartsWith("http://bit.ly") AndAlso _
                               Not T.Word.StartsWith("http://t.co/") AndAlso _
                               twtTweetWord.IsLink(T.Word) Then
                                Dim sShortURL As String = twtTweetWord.getShortURL(twtTweetWord.GetLongURL(T.Word))
                                If sShortURL.Length > 0 Then 'Short URL return succesful
                                    txTwtText.Text = txTwtText.Text.Substring(0, T.StartIDX).Trim & " " & sShortURL.Trim & " " & txTwtText.Text.Substring(T.StartIDX + T.Word.Trim.Length).Trim & " "
                                    ' Setting the text ran this handler again over the new text,
                                    ' so the offsets of the words left here are out of date.
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next


            End If

            'Calculate characters left
            lbCharsLeft.Text = "Characters Left: " & (140 - CalcTweetLength).ToString
            ' Forces the caret to the end when it was there before the edit or after duplicate
            ' spaces were collapsed; otherwise the caret is left wherever the text changes put it.
            If bAtEnd Then txTwtText.SelectionStart = txTwtText.Text.Length


            'Enable the 'Tweet' button only when the user changes the text
            '('Reply' button became enabled because the #tags were inserted into the text.
            cmdTweet.Enabled = txTwtText.Text.Trim.Length > 0 AndAlso txTwtText.Text.Trim.ToLower <> sIncludeHTags.Trim.ToLower
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Enables each menu item from the clipboard, the selection and the word under the caret, and
    ''' relabels the word items with that word.
    ''' </summary>
    Private Sub mnuCtTwtText_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuCtTwtText.Opening
        Try
            'Context Menu 'New Tweet' and 'Reply to Tweet' New Tweet mnuCtTwtText
            mnuCtTwtTextPaste.Enabled = My.Computer.Clipboard.ContainsText AndAlso My.Computer.Clipboard.GetText.Trim.Length > 0
            mnuCtTwtTextCopy.Enabled = txTwtText.SelectionLength > 0
            mnuCtTwtTextCut.Enabled = txTwtText.SelectionLength > 0
            mnuCtTwtTextDelete.Enabled = txTwtText.SelectionLength > 0
            mnuCtTwtTextCopyAll.Enabled = txTwtText.TextLength > 0

            Dim tWord As twtTweetWord = FindWordUCursor()
            mnuCtTwtTextCopyWord.Enabled = tWord.Word.Length > 0
            mnuCtTwtTextSelectWord.Enabled = tWord.Word.Length > 0
            If tWord.Word.Trim.Length > 0 Then
                If twtTweetWord.IsLink(tWord.Word) Then mnuCtTwtTextShortenLink.Enabled = True
                'If the word is 'lengthy', trim it to fit the menu item.
                If tWord.Word.Length > 12 Then
                    ' Words over 12 characters show only their first 10. Example: "abcdefghijklm"
                    ' gives "Copy 'abcdefghij...'".
                    mnuCtTwtTextCopyWord.Text = "Copy '" & tWord.Word.Substring(0, 10) & "...'"
                    mnuCtTwtTextSelectWord.Text = "Select '" & tWord.Word.Substring(0, 10) & "...'"
                Else
                    mnuCtTwtTextCopyWord.Text = "Copy '" & tWord.Word & "'"
                    mnuCtTwtTextSelectWord.Text = "Select '" & tWord.Word & "'"
                End If
            Else
                mnuCtTwtTextCopyWord.Text = "Copy ..."
                mnuCtTwtTextSelectWord.Text = "Select ..."
                mnuCtTwtTextShortenLink.Enabled = False
            End If

            mnuCtTwtTextSelectAll.Enabled = txTwtText.TextLength > 0
            ' This assignment comes after the word-based one, so Select Word's final state depends
            ' only on whether the box has any text.
            mnuCtTwtTextSelectWord.Enabled = txTwtText.TextLength > 0

            'Disable 'Paste ShortLink' if the clipboard doesn's contain a link
            mnuCtTwtTextPasteShortLink.Enabled = (My.Computer.Clipboard.ContainsText() AndAlso twtTweetWord.IsLink(My.Computer.Clipboard.GetText()))

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Works only with the caret at position 0 and puts the shortened clipboard link plus a space
    ''' before the existing text.
    ''' </summary>
    Private Sub mnuCtTwtTextPasteShortLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextPasteShortLink.Click
        Try
            If txTwtText.SelectionStart > 0 Then
                Return 'The cursor must be at the beginning
            End If

            txTwtText.Text = twtTweetWord.getShortURL(My.Computer.Clipboard.GetText).Trim & " " & txTwtText.Text

        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuCtTwtTextShortenLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextShortenLink.Click
        Try
            Dim tWord As twtTweetWord = FindWordUCursor()
            ' Replaces the link under the caret with its short one, as typing a link does.
            If twtTweetWord.IsLink(tWord.Word) Then
                ' The link is passed through GetLongURL before being shortened, as in TextChanged.
                Dim sShortURL As String = twtTweetWord.getShortURL(twtTweetWord.GetLongURL(tWord.Word))
                If sShortURL.Length > 0 Then
                    ' Replaces exactly Word.Length characters from StartIDX. With a selection,
                    ' that is the selected text as FindWordUCursor returned it, untrimmed.
                    txTwtText.Text = txTwtText.Text.Substring(0, tWord.StartIDX) & sShortURL.Trim & txTwtText.Text.Substring(tWord.StartIDX + tWord.Word.Length)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the selection when there is one; otherwise returns the space-separated word whose
    ''' span holds the caret. Spans run from a word's start to one past its trailing space. Example:
    ''' in "ab cd" the words are ("ab", 0, 3) and ("cd", 3, 6), so caret 1 gives "ab" and caret 5
    ''' gives "cd". Empty text, no match and any exception all give New twtTweetWord.
    ''' </summary>
    Private Function FindWordUCursor() As twtTweetWord
        Try
            If txTwtText.Text.Length = 0 Then Return New twtTweetWord 'Return an empty twtTweetWord

            If txTwtText.SelectionLength > 0 Then
                ' The selected text is returned as-is, spaces included, with the selection's end
                ' as EndIDX.
                Return New twtTweetWord(txTwtText.SelectedText, txTwtText.SelectionStart, txTwtText.SelectionStart + txTwtText.SelectionLength)
            End If

            Dim sTextToArr() As String = txTwtText.Text.Split(" ")
            For i As Integer = 0 To sTextToArr.Length - 1
                sTextToArr(i) = sTextToArr(i) & " "
            Next

            Dim iI As Integer = 0
            Dim tList As New List(Of twtTweetWord)

            For c As Integer = 0 To sTextToArr.Length - 1
                tList.Add(New twtTweetWord(sTextToArr(c).Trim, iI, iI + sTextToArr(c).Length))
                iI += sTextToArr(c).Length
            Next

            ' The first word whose span holds the caret is returned.
            For Each T In tList
                If txTwtText.SelectionStart >= T.StartIDX AndAlso txTwtText.SelectionStart <= T.EndIDX Then
                    Return T
                End If
            Next

            Return New twtTweetWord 'Return an empty twtTweetWord

        Catch ex As Exception
            Return New twtTweetWord 'Return empty twtTweetWord
        End Try
    End Function

    Private Sub mnuCtTwtTextCopyWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextCopyWord.Click
        Try
            Dim tW As twtTweetWord = FindWordUCursor()
            My.Computer.Clipboard.SetText(tW.Word)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuCtTwtTextCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextCopy.Click
        Try
            If txTwtText.SelectedText.Trim.Length > 0 Then My.Computer.Clipboard.SetText(txTwtText.SelectedText)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the selection, or inserts at the caret when nothing is selected. Nothing happens
    ''' unless the clipboard holds non-blank text.
    ''' </summary>
    Private Sub mnuCtTwtTextPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextPaste.Click
        Try
            If My.Computer.Clipboard.ContainsText AndAlso My.Computer.Clipboard.GetText.Trim.Length > 0 Then
                Dim iSS As Integer = txTwtText.SelectionStart
                Dim iSL As Integer = iSS + txTwtText.SelectionLength
                Dim sPText As String = My.Computer.Clipboard.GetText()

                'Add a trailing space if clipboard data does not contain it,
                ' text exists before and the pasted text is inserted in front of an non-space character
                If (sPText(sPText.Length - 1) <> " " AndAlso txTwtText.Text.Length > 0 AndAlso (iSL = txTwtText.Text.Length OrElse txTwtText.Text(iSL) <> " ")) Then
                    ' Example: text "ab" with the caret at 2 and clipboard "cd" gives "abcd ".
                    ' Inserting before an existing space, or into an empty box, adds no space.
                    sPText &= " "
                End If

                txTwtText.Text = txTwtText.Text.Substring(0, iSS) & sPText & txTwtText.Text.Substring(iSL)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the selection has a non-space character; the caret returns to where the cut
    ''' text began.
    ''' </summary>
    Private Sub mnuCtTwtTextCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextCut.Click
        Try
            If txTwtText.SelectedText.Trim.Length > 0 Then
                Dim iSelS As Integer = txTwtText.SelectionStart
                Dim iSelE As Integer = txTwtText.SelectionStart + txTwtText.SelectionLength
                My.Computer.Clipboard.SetText(txTwtText.SelectedText)
                txTwtText.Text = txTwtText.Text.Substring(0, iSelS) & txTwtText.Text.Substring(iSelE)
                txTwtText.SelectionStart = iSelS
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Same removal as Cut, without touching the clipboard.
    ''' </summary>
    Private Sub mnuCtTwtTextDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextDelete.Click
        Try
            If txTwtText.SelectedText.Trim.Length > 0 Then
                Dim iSelS As Integer = txTwtText.SelectionStart
                Dim iSelE As Integer = txTwtText.SelectionStart + txTwtText.SelectionLength
                txTwtText.Text = txTwtText.Text.Substring(0, iSelS) & txTwtText.Text.Substring(iSelE)
                txTwtText.SelectionStart = iSelS
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuCtTwtTextCopyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextCopyAll.Click
        Try
            If txTwtText.Text.Length > 0 Then
                My.Computer.Clipboard.SetText(txTwtText.Text)
            Else
                My.Computer.Clipboard.SetText("")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selects Word.Length characters from StartIDX, so the word's trailing space stays unselected.
    ''' </summary>
    Private Sub mnuCtTwtTextSelectWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextSelectWord.Click
        Try
            Dim tWord As twtTweetWord = FindWordUCursor()
            If tWord.Word.Length > 0 Then
                txTwtText.SelectionStart = tWord.StartIDX
                txTwtText.SelectionLength = tWord.Word.Length
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuCtTwtTextSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtTwtTextSelectAll.Click
        Try
            If txTwtText.Text.Length > 0 Then
                txTwtText.SelectionStart = 0
                txTwtText.SelectionLength = txTwtText.Text.Length
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The bar is also shown or hidden from its TextChanged handler at the end of this class.
    ''' </summary>
    Private Sub sbarExMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbarExMsg.Click

        sbarExMsg.Visible = sbarExMsg.Text.Length > 0
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the form waits for TwitterStatus.Update to return. A failed result
    ''' is turned into an exception so that one Catch both resets the cursor and shows the message.
    ''' </summary>
    Private Sub cmdTweet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTweet.Click
        Dim lr As TwitterResponse(Of TwitterStatus)
        Dim updateOptions As StatusUpdateOptions
        Try
            Me.Cursor = Cursors.WaitCursor
            sbarExMsg.Text = ""
            ' Lets the wait cursor and the cleared status text paint before the blocking call.
            Application.DoEvents()
            updateOptions = New StatusUpdateOptions()
            With updateOptions
                .InReplyToStatusId = lngInReplyTo
            End With

            lr = TwitterStatus.Update(oTokens, txTwtText.Text, updateOptions)
            If lr.Result = RequestResult.Success Then
                Me.Cursor = Cursors.Default
                If hTagMonitor.CurrentSrchOptions.PlaySounds Then hTagMonitor.PlayTweetOK()
                ' Setting DialogResult on a form shown with ShowDialog closes it and hands OK to
                ' the caller. On failure the dialog stays open with the text intact for another
                ' try.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                If hTagMonitor.CurrentSrchOptions.PlaySounds Then hTagMonitor.PlayTweetFail()
                ' Caught just below, where the server's message is shown in sbarExMsg.
                Throw New ApplicationException(lr.ErrorMessage)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            sbarExMsg.Text = ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Writes the choice straight into the shared search options, so it applies outside this dialog
    ''' too.
    ''' </summary>
    Private Sub chkTIncludeHashTags_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTIncludeHashTags.CheckedChanged
        Try
            If hTagMonitor.CurrentSrchOptions.IncludeHashTags <> chkTIncludeHashTags.Checked Then
                hTagMonitor.CurrentSrchOptions.IncludeHashTags = chkTIncludeHashTags.Checked
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The shared flag changed here is also the one TextChanged reads through
    ''' chkTShortenLinks.Checked.
    ''' </summary>
    Private Sub chkTShortenLinks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTShortenLinks.CheckedChanged
        Try
            If hTagMonitor.CurrentSrchOptions.ShortenLinks <> chkTShortenLinks.Checked Then
                hTagMonitor.CurrentSrchOptions.ShortenLinks = chkTShortenLinks.Checked
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "Close Button"
    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Shows the pressed image for a left click; MouseEnter and MouseLeave swap in the hover and
    ''' normal images.
    ''' </summary>
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picClose.MouseDown
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                picClose.Image = My.Resources.ExitSquare50_MClick
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub picClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseEnter
        Try
            picClose.Image = My.Resources.ExitSquare50_MOver
        Catch ex As Exception
        End Try
    End Sub

    Private Sub picClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseLeave
        Try
            picClose.Image = My.Resources.ExitSquare50
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Drag Bar"
    ''' <summary>
    ''' bDrag is true between a left MouseDown and MouseUp on the drag bar. The points hold the
    ''' screen position of the mouse and the form's location when the drag began.
    ''' </summary>
    Private bDrag As Boolean = False
    Private pntMStart, pntFStart As System.Drawing.Point
    Private Sub lbDragBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbDragBar.Click
    End Sub

    Private Sub lbDragBar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                bDrag = True
                ' Screen coordinates are used because the label moves with the form, so its client
                ' coordinates would shift during the drag.
                pntMStart = lbDragBar.PointToScreen(New Point(e.X, e.Y))
                pntFStart = Location
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the form by the mouse's screen offset since MouseDown. Example: mouse from (500, 300)
    ''' to (520, 310) with the form at (400, 250) moves the form to (420, 260).
    ''' </summary>
    Private Sub lbDragBar_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbDragBar.MouseMove
        Dim pC As System.Drawing.Point
        Dim xDiff, yDiff As Integer

        Try
            If bDrag Then

                pC = lbDragBar.PointToScreen(New Point(e.X, e.Y))

                xDiff = pC.X - (pntMStart.X)
                Left = pntFStart.X + xDiff

                yDiff = pC.Y - (pntMStart.Y)
                Top = pntFStart.Y + yDiff

            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Ends the drag so further mouse moves no longer shift the form.
    ''' </summary>
    Private Sub lbDragBar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbDragBar.MouseUp
        Try
            bDrag = False
        Catch ex As Exception
            bDrag = False
            Me.Opacity = 1
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Keeps the status bar hidden while it has no text, so clearing it in Load or before a post
    ''' hides it.
    ''' </summary>
    Private Sub sbarExMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbarExMsg.TextChanged
        Try
            sbarExMsg.Visible = sbarExMsg.Text.Length > 0
        Catch ex As Exception
        End Try
    End Sub
End Class
