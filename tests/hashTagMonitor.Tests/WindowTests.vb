Imports hashTag_Monitor

''' <summary>
''' Each test gets a fresh data file and app. There is no sign-in until a test needs one.
''' </summary>
Public Class WindowTests
    Private ReadOnly frm As hTagMonitor

    Public Sub New()
        NewData()
        frm = StartApp()
    End Sub

    ''' <summary>Presses the drag bar at (10, 10), moves to (40, 25) and releases; returns the form's move.</summary>
    Private Shared Function Drag(ByVal oForm As Form, ByVal lbBar As Label) As Point
        ' Touches the form directly, so callers must be on the UI thread: through UI or inside an
        ' Answer handler. A press at (10, 10) and release at (40, 25) should move the form by (30,
        ' 15).
        Dim pntBefore As Point = oForm.Location
        Raise(lbBar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(lbBar, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 25, 0))
        Raise(lbBar, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 25, 0))
        Return New Point(oForm.Left - pntBefore.X, oForm.Top - pntBefore.Y)
    End Function

    <Fact>
    Public Sub EachWindowMovesByTheMouseOffsetOfItsDragBar()
        Dim sOpacity As Double
        ' While the bar is pressed the window is half transparent, and it is opaque again after
        ' release.
        Raise(frm.lbDragBar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        sOpacity = UI(Function() frm.Opacity)
        Raise(frm.lbDragBar, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Assert.Equal(0.5, sOpacity, 2)
        Assert.Equal(1.0, UI(Function() frm.Opacity), 2)
        Assert.Equal(New Point(30, 15), UI(Function() Drag(frm, frm.lbDragBar)))

        ' Signing in comes before opening the composer and the add-user wizard.
        SignIn(frm, "alice_dev")
        Dim cMoves As New List(Of Point)
        Answer("CreateTweet", Sub(d)
                                  cMoves.Add(Drag(d, CType(d, CreateTweet).lbDragBar))
                                  d.Close()
                              End Sub)
        UI(Sub() frm.cmdTweet.PerformClick())
        Answer("addUserWizard", Sub(d)
                                    cMoves.Add(Drag(d, CType(d, addUserWizard).lbDragBar))
                                    d.Close()
                                End Sub)
        Click(frm.picAddUsers)
        Dim oWarn As New fLicWarn
        ' Show, drag and close run in one UI call, so the host's timer, which closes any
        ' unanswered fLicWarn, can't tick in between.
        UI(Sub()
               oWarn.Show()
               cMoves.Add(Drag(oWarn, oWarn.lbDragBar))
               oWarn.Close()
           End Sub)
        Assert.Equal({New Point(30, 15), New Point(30, 15), New Point(30, 15)}, cMoves)
    End Sub

    <Fact>
    Public Sub SmallScreenShrinksEachStatusItemOnce()
        Dim cBefore As Single() = UI(Function() frm.sbarStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Font.Size).ToArray)
        ' With bSmallScreen set, AdjustFonts must lower every status item's font by exactly one
        ' point, for example 9 to 8, not more.
        SetPrivate(frm, "bSmallScreen", True)
        CallPrivate(frm, "AdjustFonts", frm)
        Assert.Equal(cBefore.Select(Function(f) f - 1), UI(Function() frm.sbarStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Font.Size).ToArray))
    End Sub

    <Fact>
    Public Sub AboutShowsProgramInfoAndCloses()
        Dim sVersion As String = "", bClosed As Boolean
        Answer("fAbout", Sub(d)
                             sVersion = CType(d, fAbout).lbVersion.Text
                             CType(d, fAbout).cmdOK.PerformClick()
                         End Sub)
        Click(frm.picAbout)
        ' Checked after Click returns: pressing OK must leave no fAbout open.
        bClosed = UI(Function() Not Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is fAbout))
        Assert.Equal("Version " & UI(Function() My.Application.Info.Version.ToString), sVersion)
        Assert.True(bClosed)
    End Sub

    <Fact>
    Public Sub EmailUsHandsAMailtoMessageToTheMailProgram()
        UI(Sub() frm.mnuEMailUs.PerformClick())
        ' Only the start of the mailto text is fixed. The subject's tail varies.
        Assert.StartsWith("mailto:support@CaldaRia.com?subject=Tech%20support%20request%20for%3A%20", LastOpened())
    End Sub

End Class
