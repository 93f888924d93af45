Imports System.ComponentModel
Imports Tordezo.Common.Interfaces
Imports Tordezo.Common.Components
Imports Tordezo.Core
Imports TordeZomon
Imports RalleRix.Interfaces

Imports RalleRix

'===========================================================================================
Partial Public Class Main
    Inherits TranslatableForm
    '''<summary>Interval in milliseconds of tray icon blink timer</summary>
    Private Const TrayBlinkTimerInterval As Integer = 500   ' interval in milliseconds 
    '''<summary>Interval in milliseconds of auto-refresh timer</summary>
    Private Const AutoRefreshTimerInterval As Integer = 1000    ' interval in milliseconds
    ''' <summary>Local DB instance</summary>
    <Description("Local DB instance")> _
    Friend WithEvents _database As CDatabase
    ''' <summary>App events instance</summary>
    <Description("App events instance")> _
    Friend WithEvents _appEvents As CAppEvents
    ''' <summary>Tray icon blink timer</summary>
    <Description("Tray icon blink timer")> _
    Friend WithEvents _trayTimer As Timer
    ''' <summary>Auto-refresh timer</summary>
    <Description("Auto-refresh timer")> _
    Friend WithEvents _autoRefreshTimer As Timer
    '''<summary>Start-up document</summary>
    Private _startupDocument As MSXML2.IXMLDOMDocument2
    '''<summary>Start-up layout ID</summary>
    Private _startupLayoutID As String = ""
    '''<summary>Start-up chart ID</summary>
    Private _startupChartID As String = ""
    '''<summary>The layout to be displayed</summary>
    Private _layout As Layout
    '''<summary>The comparison values indicator</summary>
    Private _copyIndicator As IIndicator
    '''<summary>The Progress panel</summary>
    Private _progressPanel As Janus.Windows.UI.StatusBar.UIStatusBarPanel
    '''<summary>Is true when the layout is changed and hasn't been saved</summary>
    Private _layoutIsDirty As Boolean
    '''<summary>Is true when the layout data has been changed and hasn't been refreshed</summary>
    Private _layoutDataChanged As Boolean
    '''<summary>Is true when the layout can be saved</summary>
    Private _allowLayoutsSave As Boolean
    '''<summary>Is true when the tray icon blink timer's flag is detected on</summary>
    Private _trayFlagOn As Boolean
    '''<summary>Is true when a refresh is being processed asynchronously.</summary>
    Private _asyncRefreshInProgress As Boolean
    '''<summary>A reference to a refresh thread</summary>
    Private _refreshThread As Threading.Thread
    ' records the window state of the dashboard form
    Private _previousWindowState As FormWindowState = FormWindowState.Maximized

    ''' <summary>
    ''' Builds every control declared in the designer region below, so nothing may touch those
    ''' fields before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' A disposing value of False means the call came from the finalizer, where other managed
    ''' objects may already be gone, so only the base class cleanup runs then.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container stays Nothing when the designer added no component that needs disposal,
        ' hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs last and on both paths so the base form releases its own resources after the
        ' components it holds.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Holds designer-created components so that one Dispose call releases them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The four rebars are the docking strips at the top, bottom, left and right edges that host
    ''' the command bars.
    ''' </summary>
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents jcbMenu As Janus.Windows.UI.CommandBars.UICommandBar
    ''' <summary>
    ''' Janus keeps one command in the command manager and a separate copy for each bar or menu that
    ''' shows it. That is why one action can own several fields here, for example ChartRefresh with
    ''' ChartRefresh1 to ChartRefresh3.
    ''' </summary>
    Friend WithEvents File As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents File1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileOpenDatabase As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Open1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileCloseDatabase As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileCloseDatabase1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileChangeUser As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileChangeUser1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileWelcome As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileWelcome1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' Designer code and any Handles clause refer to these fields by name, so a rename has to be
    ''' made in all of those places together.
    ''' </summary>
    Friend WithEvents FilExit As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileExot1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Tools As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Tools1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Options1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ToolsOptions As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ToolsOptions1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartExport3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator18 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator19 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator20 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCopy2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCut2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator21 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' The type is the one in Tordezo.Common.Components, not the Windows Forms class of the same
    ''' name, and the field uses the same name as the type.
    ''' </summary>
    Friend WithEvents NotifyIcon As Tordezo.Common.Components.NotifyIcon
    Friend WithEvents OpenDashboard As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TrayContextMenu As Tordezo.Common.Components.ContextMenu
    Friend WithEvents ChartStopRefresh2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartStopRefresh1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartStopRefresh As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Help As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents HelpHelp As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Help2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents HelpHelp2 As Janus.Windows.UI.CommandBars.UICommand

#End Region

End Class
'===========================================================================================
