Imports System.Reflection
Imports System.Threading
Imports hashTag_Monitor

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one message-loop thread, as the program does, answers the dialogs
''' a test expects, and reaches the main window's private members by reflection.
''' </summary>
Public Module UiHost
    Private oHost As Form
    Private ReadOnly cAnswers As New List(Of KeyValuePair(Of String, Action(Of Form)))

    Private Sub Start()
        If oHost IsNot Nothing Then Return
        Dim oReady As New ManualResetEvent(False)
        Dim oThread As New Thread(Sub()
                                      oHost = New Form
                                      Dim hHandle As IntPtr = oHost.Handle
                                      Dim oTimer As New Windows.Forms.Timer With {.Interval = 50}
                                      AddHandler oTimer.Tick, AddressOf AnswerDialogs
                                      oTimer.Start()
                                      oReady.Set()
                                      Application.Run()
                                  End Sub)
        oThread.SetApartmentState(ApartmentState.STA)
        oThread.IsBackground = True
        oThread.Start()
        oReady.WaitOne()
    End Sub

    Public Function UI(Of T)(ByVal fWork As Func(Of T)) As T
        Start()
        Return CType(oHost.Invoke(fWork), T)
    End Function

    Public Sub UI(ByVal aWork As Action)
        Start()
        oHost.Invoke(aWork)
    End Sub

    ''' <summary>The next open form whose type name is sFormType is handed to aAnswer.</summary>
    Public Sub Answer(ByVal sFormType As String, ByVal aAnswer As Action(Of Form))
        SyncLock cAnswers
            cAnswers.Add(New KeyValuePair(Of String, Action(Of Form))(sFormType, aAnswer))
        End SyncLock
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not oForm.Visible OrElse oForm Is oHost Then Continue For
            Dim sType As String = oForm.GetType.Name
            Dim aAnswer As Action(Of Form) = Nothing
            SyncLock cAnswers
                Dim iAt As Integer = cAnswers.FindIndex(Function(a) a.Key = sType)
                If iAt > -1 Then
                    aAnswer = cAnswers(iAt).Value
                    cAnswers.RemoveAt(iAt)
                ElseIf sType = "fLicWarn" OrElse sType = "MessageBoxForm" Then
                    ' Dialogs no test asked about are closed, so a test never hangs on one.
                    aAnswer = Sub(f) f.Close()
                End If
            End SyncLock
            If aAnswer IsNot Nothing Then
                ' Answered after this tick, so the timer keeps ticking in any dialog the answer opens.
                Dim oAnswered As Form = oForm
                oHost.BeginInvoke(Sub() aAnswer(oAnswered))
            End If
        Next
    End Sub

    Public Function CallPrivate(ByVal oTarget As Object, ByVal sMethod As String, ParamArray args As Object()) As Object
        Dim oMethod As MethodInfo = oTarget.GetType.GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(m) m.Name = sMethod AndAlso m.GetParameters.Length = args.Length)
        Return UI(Function() oMethod.Invoke(oTarget, args))
    End Function

    Public Function GetPrivate(ByVal oTarget As Object, ByVal sField As String) As Object
        Return UI(Function() oTarget.GetType.GetField(sField, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(oTarget))
    End Function

    Public Sub SetPrivate(ByVal oTarget As Object, ByVal sField As String, ByVal oValue As Object)
        UI(Sub() oTarget.GetType.GetField(sField, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(oTarget, oValue))
    End Sub

    ''' <summary>Raises a control's event the way a user's action does, through its On… method.</summary>
    Public Sub Raise(ByVal oControl As Object, ByVal sOnMethod As String, ByVal oArgs As EventArgs)
        UI(Sub() oControl.GetType.GetMethod(sOnMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oControl, New Object() {oArgs}))
    End Sub

    Public Sub Click(ByVal oControl As Object)
        Raise(oControl, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Waits, with the message loop running, until fDone is true or the time is up.</summary>
    Public Function WaitFor(ByVal fDone As Func(Of Boolean), Optional ByVal iSeconds As Integer = 20) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(iSeconds)
        Do
            If UI(fDone) Then Return True
            Thread.Sleep(100)
        Loop While Now < dtEnd
        Return False
    End Function
End Module
