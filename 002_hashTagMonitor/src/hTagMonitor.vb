' A borderless-style Windows Forms window holds the state for a tweet search monitor: picture-box
' buttons, status and info labels, a tweet context menu, and the fields behind dragging,
' scrolling, background searching, presets and user authorization. The constructor builds the
' controls through InitializeComponent. Dispose releases the designer component container before
' the base form disposes.
Imports cdwLic = cdwLicense
Imports Microsoft.Win32
Imports System.Security.Principal

Imports Twitterizer
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class hTagMonitor
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents picManagePresets As System.Windows.Forms.PictureBox
    Friend WithEvents sbarStats As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbQueryInfo As System.Windows.Forms.Label
    Friend WithEvents lbQryInfoHeader As System.Windows.Forms.Label
    Friend WithEvents ctmnuTweet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewProfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTweet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ckExclRTs As System.Windows.Forms.CheckBox
    Friend WithEvents lbUserInfoGroup As System.Windows.Forms.Label

    ''' <summary>
    ''' With no As clause, a field is typed Object even under Option Infer, which only affects
    ''' locals, so this holds a boxed Boolean.
    ''' </summary>
    Dim bSmallScreen = False
    Dim oRLimit15 As twtRateLimit
    Dim oRLimit180 As twtRateLimit
    Friend CachedUserLists As cachedLists
    ''' <summary>
    ''' Three re-run intervals that can be assigned to iSearchReRunInterval; the largest value is
    ''' SEARCH_SUPERSLOW at 300.
    ''' </summary>
    Public Const SEARCH_SUPERSLOW As Integer = 300
    Public Const SEARCH_SLOW As Integer = 180
    Public Const SEARCH_FAST As Integer = 90
    ''' <summary>
    ''' Starts at SEARCH_FAST, so the interval begins at 90.
    ''' </summary>
    Dim iSearchReRunInterval As Integer = SEARCH_FAST
    ''' <summary>
    ''' Visual Basic strings have no backslash escapes, so each "\\" here stays two backslash
    ''' characters in the path.
    ''' </summary>
    Public Const sRegKeyRoot As String = "SOFTWARE\\Custom BrideLor\\hashTagMonitor"
    Public Const sAppCode As String = "THM"
    Friend iLicLevel As Integer = 0

    Protected Friend oLicense As cdwLic.clsCDWLicense

    ''' <summary>
    ''' Codes for iSearchType, which starts at 0, matching SEARCH_NONE.
    ''' </summary>
    Public Const SEARCH_NONE As Integer = 0
    Public Const SEARCH_NEW As Integer = 1
    Public Const SEARCH_UPDATE As Integer = 2

    Dim bDrag As Boolean = False
    Dim pntMStart As Point
    Dim pntFStart As Point
    Dim bMOverRefresh As Boolean = False
    Dim bTScroll As Boolean = False
    Dim pntScrollMStart As Point
    Dim pntScrollFStart As Point
    Dim iScrollTo As Integer = 0

    ''' <summary>
    ''' Direction codes and step-size codes, with 0 meaning none in both sets.
    ''' </summary>
    Public Const SCROLL_NONE As Integer = 0
    Public Const SCROLL_UP As Integer = 1
    Public Const SCROLL_DOWN As Integer = 2
    Public Const SCROLL_BY_NONE As Integer = 0
    Public Const SCROLL_BY_ONE As Integer = 1
    Public Const SCROLL_BY_SCREEN As Integer = 2

    ''' <summary>
    ''' Background search thread; bStartSearch and bRunningSearch are plain Boolean flags with no
    ''' locking shown.
    ''' </summary>
    Dim thTweetSearch As Thread
    Dim bStartSearch As Boolean = False
    Dim bRunningSearch As Boolean = False
    Dim oThreadSrchOptions As twtSearchOptions
    Dim iSearchType As Integer = 0
    Dim sSrchCompHash As String = ""
    ''' <summary>
    ''' Assigning Nothing to a DateTime yields its default value, DateTime.MinValue, not a null.
    ''' </summary>
    Dim dtLastSearch As DateTime = Nothing
    Friend CurrentSrchOptions As twtSearchOptions
    Dim cSSearchPresets As Dictionary(Of String, twtSearchOptions)
    Dim cDefHashRef As Dictionary(Of String, String)
    Dim oTUser As TwitterUser
    Dim cSrchUserList As Dictionary(Of ULong, twtUser)
    Dim bSynchUList As Boolean = False
    Dim cTPanels As Dictionary(Of Integer, Panel)
    Dim cTweets As Dictionary(Of Integer, twtTweet)
    Dim cNTweets As Dictionary(Of Integer, twtTweet)
    Dim sWinUserAppData As String = ""
    Friend sAppDataStorage As String = ""
    Dim oWebResponse As twtUserAuthInfo
    Dim oUserAuthInfo As twtUserAuthInfo
    Dim cUserAuthInfos As Dictionary(Of String, twtUserAuthInfo)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
