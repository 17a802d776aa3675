Imports System.IO
Imports hashTag_Monitor

''' <summary>
''' Starts the main window as the program does (its default instance on the UI thread), with a
''' fresh copy of the stand-in's sample data; a licensed start is one where the test itself has
''' set iLicLevel = 1 before the saved state is restored.
''' </summary>
Public Module App
    Public ReadOnly Storage As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "cdwTwitMonitor")

    ''' <summary>Copies the sample data to a new folder and points the stand-in at it.</summary>
    Public Function NewData() As String
        Dim sDir As String = Path.Combine(Path.GetTempPath, "twt-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sDir)
        For Each sFile As String In {"sample-data.json", "blank.png"}
            File.Copy(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), sFile), Path.Combine(sDir, sFile))
        Next
        Environment.SetEnvironmentVariable("TWITTERIZER_DATA", Path.Combine(sDir, "sample-data.json"))
        Return Path.Combine(sDir, "sample-data.json")
    End Function

    Public Function Main() As hTagMonitor
        Return UI(Function() Global.hashTag_Monitor.My.MyProject.Forms.hTagMonitor)
    End Function

    ''' <summary>Closes any running window as the user does (it saves its state) and opens a new one;
    ''' without bKeepState the saved files are removed first.</summary>
    Public Function StartApp(Optional ByVal bLicensed As Boolean = True, Optional ByVal bKeepState As Boolean = False) As hTagMonitor
        UI(Sub()
               For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList
                   If TypeOf oForm Is hTagMonitor Then oForm.Close()
               Next
               Global.hashTag_Monitor.My.MyProject.Forms.hTagMonitor = Nothing
           End Sub)
        If Not bKeepState AndAlso Directory.Exists(Storage) Then Directory.Delete(Storage, True)
        Dim frm As hTagMonitor = Main()
        UI(Sub() frm.Show())
        If bLicensed Then
            UI(Sub() frm.iLicLevel = 1)
            CallPrivate(frm, "LicenseLock", False)
            CallPrivate(frm, "InitializeSavedObjects")
        End If
        Return frm
    End Function

    ''' <summary>Signs in through the program's PIN flow, answering TwitAuthorize with sPIN.</summary>
    Public Sub SignIn(ByVal frm As hTagMonitor, ByVal sPIN As String)
        Answer("TwitAuthorize", Sub(d)
                                    CType(d, TwitAuthorize).txPIN.Text = sPIN
                                    CType(d, TwitAuthorize).cmdOK.PerformClick()
                                End Sub)
        Click(frm.picAuthenticate)
    End Sub

    ''' <summary>Types the hashtags, presses Enter and waits for the search thread's results.</summary>
    Public Sub Search(ByVal frm As hTagMonitor, ByVal sTags As String)
        UI(Sub() frm.txHashTags.Text = sTags)
        Raise(frm.txHashTags, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.True(WaitFor(Function() CInt(GetPrivate(frm, "iSearchType")) = 0))
    End Sub

    Public Function ShownTweets(ByVal frm As hTagMonitor) As List(Of String)
        Return UI(Function() frm.TweetPanels.Values.Where(Function(p) p.Visible).Select(Function(p) CType(p.Tag, twtTweet).Text).ToList)
    End Function
End Module

''' <summary>What went to the browser or mail program through the recording xdg-open of tests/run.sh.</summary>
Public Module Browser
    Public Function LastOpened() As String
        Dim sLog As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "xdg-open.log")
        Dim dtEnd As Date = Now.AddSeconds(10)
        Do While Not IO.File.Exists(sLog) AndAlso Now < dtEnd
            Threading.Thread.Sleep(100)
        Loop
        Threading.Thread.Sleep(300)
        Dim sLast As String = IO.File.ReadAllLines(sLog).Last
        IO.File.Delete(sLog)
        Return sLast
    End Function
End Module
