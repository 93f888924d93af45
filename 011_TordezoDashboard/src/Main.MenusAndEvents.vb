' Keeps the dashboard's menus, toolbar commands and form lifecycle in step with the form's shared
' state. The state lives in _layout, _allowLayoutsSave, _layoutIsDirty, _layoutDataChanged,
' _asyncRefreshInProgress and _copyIndicator, plus whether a database connection is open.
' SetMenuState recomputes the layout commands and then calls the save, chart and panel setters, so
' it should run again whenever that state changes. Every command click goes through one Select
' Case on the command key, which calls the matching layout, panel or chart operation. The form
' overrides open a database at startup, refuse to close while the layout won't close, hide to the
' tray, step out of chart drilldowns on Escape, and blink the tray icon on a timer.
Imports Tordezo.Foundation.Graphics
Imports Tordezo.Foundation.Instances
Imports Janus.Windows.UI
Imports System.ComponentModel

Partial Public Class Main
    Inherits Tordezo.Core.TranslatableForm

#Region "Private Methods"

#Region "MenuState"
    ''' <summary>
    ''' Called once from OnLoad, before the menu state is first set, to give each command its icon.
    ''' </summary>
    Private Sub SetMenuPictures()
        Me.FileCloseDatabase.Image = Glyphs.Close
        Me.FileOpenDatabase.Image = Glyphs.Open
        Me.FileChangeUser.Image = Glyphs.SwitchUsers
        Me.FilExit.Image = Glyphs.CloseForm

        Me.ChartCut.Image = Glyphs.Cut
        Me.ChartCopy.Image = Glyphs.Copy
        Me.ChartPaste.Image = Glyphs.Paste

        Me.LayoutNew.Image = Glyphs.[New]
        Me.LayoutClose.Image = Glyphs.Close
        Me.LayoutOpen.Image = Glyphs.Open
        Me.LayoutSave.Image = Glyphs.Save
        Me.LayoutNewPanel.Image = Glyphs.NewPanel
        Me.LayoutRemovePanel.Image = Glyphs.DeletePanel
        Me.LayoutRenamePanel.Image = Glyphs.Rename

        Me.ChartNew.Image = Glyphs.NewChart
        Me.ChartRemove.Image = Glyphs.DeleteChart
        Me.ChartProperties.Image = Glyphs.Properties
        Me.ChartRefresh.Image = Glyphs.Refresh
        Me.ChartRefreshAll.Image = Glyphs.RefreshAll
        Me.ChartStopRefresh.Image = Glyphs.Stop
        Me.ChartExport.Image = Glyphs.ExportPicture
        Me.ChartLevelUp.Image = Glyphs.FolderUp
        Me.ChartCopyPNGToClipboard.Image = Glyphs.CopyPicture

        Me.ToolsOptions.Image = Glyphs.Tools
        Me.HelpHelp.Image = Glyphs.Help
    End Sub

    ''' <summary>
    ''' Saving is allowed if the user holds either the group-layout or the personal-layout create
    ''' permission. SetSaveMenuState only sees a permission change after this runs again.
    ''' </summary>
    Private Sub SetAllowLayoutSave()
        If Foundation.Instances.Application.Security.CheckSystemAccess(Foundation.Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID, "") Then
            _allowLayoutsSave = True
        ElseIf Foundation.Instances.Application.Security.CheckSystemAccess(Foundation.Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID, "") Then
            _allowLayoutsSave = True
        Else
            _allowLayoutsSave = False
        End If
    End Sub

    Private Sub SetMenuState()
        With Me.CommandManager.Commands
            ' Computed once and reused. FileChangeUser also needs more than one user: with a
            ' connection open and UserCount = 1 it stays disabled.
            Dim boolValue As InheritableBoolean = BooleanToJanusBoolean(Foundation.Instances.Application.Database.Connection IsNot Nothing)
            .Item("FileCloseDatabase").Enabled = boolValue
            .Item("FileChangeUser").Enabled = BooleanToJanusBoolean(boolValue = InheritableBoolean.True AndAlso Foundation.Instances.Application.Security.UserCount > 1)
            .Item("LayoutNew").Enabled = boolValue
            .Item("LayoutOpen").Enabled = boolValue
            .Item("LayoutClose").Enabled = boolValue
        End With

        'other
        SetSaveMenuState()
        ' Both setters read _layout.ReadOnly once an active indicator or panel is found, so they
        ' assume that an active indicator or panel only exists while a layout is loaded.
        SetChartMenuState()
        SetPanelMenuState()
    End Sub

    Private Sub SetSaveMenuState()
        With Me.CommandManager.Commands.Item("LayoutSave")
            ' Save needs a layout, save permission, a writable layout, and either structural
            ' changes (_layoutIsDirty) or data changes (_layoutDataChanged). Save As below needs
            ' only a layout and permission, so a read-only layout can still be saved under another
            ' name.
            .Enabled = BooleanToJanusBoolean(_layout IsNot Nothing AndAlso _allowLayoutsSave AndAlso
                                             _layout.ReadOnly = False AndAlso (_layoutIsDirty OrElse _layoutDataChanged))
        End With
        With Me.CommandManager.Commands.Item("LayoutSaveAs")
            .Enabled = BooleanToJanusBoolean(_layout IsNot Nothing AndAlso _allowLayoutsSave)
        End With

    End Sub

    Private Sub SetPanelMenuState()
        With Me.CommandManager.Commands.Item("LayoutNewPanel")
            ' Enabled in two cases: no layout yet but a database connection is open, or a writable
            ' layout with no async refresh running. The first case does not look at the refresh
            ' flag.
            .Enabled = BooleanToJanusBoolean(If(_layout Is Nothing AndAlso Foundation.Instances.Application.Database.Connection IsNot Nothing, True,
                                                If(_layout IsNot Nothing AndAlso Not _layout.ReadOnly AndAlso Not _asyncRefreshInProgress, True, False)))
        End With
        With Me.CommandManager.Commands
            ' AndAlso makes sure _layout.ReadOnly is read only after GetActivePanel returned a
            ' panel.
            Dim menuEnabled As InheritableBoolean = BooleanToJanusBoolean(GetActivePanel() IsNot Nothing AndAlso
                                                                          _layout.ReadOnly = False AndAlso _asyncRefreshInProgress = False)
            .Item("LayoutRemovePanel").Enabled = menuEnabled
            .Item("LayoutRenamePanel").Enabled = menuEnabled
        End With
    End Sub

    Private Sub SetChartMenuState()
        ' Returns early if the command collection is still empty, because the Item lookups below
        ' would fail.
        If Me.CommandManager.Commands.Count = 0 Then Return
        Dim indicator As IIndicator = GetActiveIndicator()
        ' Stays 0 when there is no indicator or it is not a chart. So Properties, Cut and Copy
        ' stay available for non-chart indicators, while a chart drilled to level 1 disables them
        ' and enables ChartLevelUp.
        Dim drillDownLevel As Integer
        If indicator IsNot Nothing AndAlso indicator.Type = IndicatorType.Chart Then
            drillDownLevel = CType(indicator, Chart).DrilldownLevel
        End If

        Me.CommandManager.Commands.Item("ChartRefresh").Enabled = BooleanToJanusBoolean(indicator IsNot Nothing AndAlso _asyncRefreshInProgress = False)
        Me.CommandManager.Commands.Item("ChartRemove").Enabled = BooleanToJanusBoolean(indicator IsNot Nothing AndAlso _layout.ReadOnly = False AndAlso _asyncRefreshInProgress = False)
        With Me.CommandManager.Commands
            Dim boolValue As InheritableBoolean = BooleanToJanusBoolean(indicator IsNot Nothing AndAlso _layout.ReadOnly = False AndAlso drillDownLevel = 0 AndAlso _asyncRefreshInProgress = False)
            .Item("ChartProperties").Enabled = boolValue
            .Item("ChartCut").Enabled = boolValue
            .Item("ChartCopy").Enabled = boolValue
        End With
        With Me.CommandManager.Commands
            ' Export and PNG copy also need the indicator to be a chart, but unlike Properties
            ' they do not depend on a refresh running.
            Dim boolValue As InheritableBoolean = BooleanToJanusBoolean(indicator IsNot Nothing AndAlso _layout.ReadOnly = False AndAlso drillDownLevel = 0 AndAlso indicator.Type = IndicatorType.Chart)
            .Item("ChartExport").Enabled = boolValue
            .Item("ChartCopyPNGToClipboard").Enabled = boolValue
        End With
        ' Refresh All needs at least one indicator across all panels of the layout.
        Me.CommandManager.Commands.Item("ChartRefreshAll").Enabled = BooleanToJanusBoolean(_layout IsNot Nothing AndAlso _layout.Panels.IndicatorsCount > 0 AndAlso _asyncRefreshInProgress = False)
        ' The only command enabled only while a refresh is running, the reverse of the
        ' refresh-sensitive commands above.
        Me.CommandManager.Commands.Item("ChartStopRefresh").Enabled = BooleanToJanusBoolean(_asyncRefreshInProgress)

        ' Same two cases as LayoutNewPanel, but both branches here also require that no async
        ' refresh is running.
        Me.CommandManager.Commands.Item("ChartNew").Enabled = BooleanToJanusBoolean(If(Not _asyncRefreshInProgress AndAlso _layout Is Nothing AndAlso Foundation.Instances.Application.Database.Connection IsNot Nothing, True,
                                                                                      If(Not _asyncRefreshInProgress AndAlso _layout IsNot Nothing AndAlso Not _layout.ReadOnly, True, False)))

        Me.CommandManager.Commands.Item("ChartLevelUp").Enabled = BooleanToJanusBoolean(drillDownLevel > 0)

        ' Paste depends only on an indicator having been cut or copied into _copyIndicator and on
        ' no refresh running. It does not check whether the layout is read-only.
        Me.CommandManager.Commands.Item("ChartPaste").Enabled = BooleanToJanusBoolean(_copyIndicator IsNot Nothing AndAlso _asyncRefreshInProgress = False)
    End Sub

    ''' <summary>
    ''' Maps True and False to the matching Janus values and never returns Default, so each command
    ''' gets an explicit state rather than an inherited one.
    ''' </summary>
    Private Shared Function BooleanToJanusBoolean(ByVal value As Boolean) As InheritableBoolean
        If value Then
            Return InheritableBoolean.True
        Else
            Return InheritableBoolean.False
        End If
    End Function


#End Region

#End Region

#Region "Control Handlers"

    ''' <summary>
    ''' Keys not listed fall through the Select Case with no action.
    ''' </summary>
    Private Sub CommandManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        'file
        Select Case e.Command.Key
            Case "FileOpenDatabase"
                ' Another database is opened only if AskCloseDatabase lets the current one go.
                If AskCloseDatabase() Then
                    Foundation.Instances.Application.Database.DatabaseObject.OpenDatabase("", "")
                End If
            Case "FileCloseDatabase"
                CloseDatabase()
            Case "FileWelcome"
                If AskCloseDatabase() Then
                    ' Same database picker call, with the same arguments, that OnShown uses when
                    ' no last database can be opened.
                    Foundation.Instances.Application.Database.DatabaseObject.SelectDatabase(30, True)
                End If
            Case "FileChangeUser"
                ChangeUSer()
            Case "FileExit"
                Me.Close()

                'tools
            Case "ToolsOptions"
                'disable so to avoid double click
                e.Command.CommandManager.TopRebar.Enabled = False
                e.Command.CommandManager.TopRebar.Enabled = True
                Foundation.Instances.Application.Settings.ShowEditor(Nothing, "Dashboard", "DashboardGeneral", Nothing)

                'layout
            Case "LayoutNew"
                CreateLayout()
            Case "LayoutOpen"
                OpenLayout("", "")
            Case "LayoutClose"
                CloseLayout()
            Case "LayoutSave"
                ' The first argument is True only for Save As. The other two arguments are the
                ' same for both commands.
                SaveLayout(False, False, True)
            Case "LayoutSaveAs"
                SaveLayout(True, False, True)
            Case "LayoutNewPanel"
                CreatePanel()
            Case "LayoutRemovePanel"
                ClosePanel()
            Case "LayoutRenamePanel"
                RenamePanel()

                'chart
            Case "ChartRefresh"
                RefreshIndicator()
            Case "ChartRefreshAll"
                RefreshIndicators()
            Case "ChartStopRefresh"
                StopRefreshThread()
            Case "ChartNew"
                CreateIndicator()
            Case "ChartRemove"
                DeleteIndicator()
            Case "ChartProperties"
                ShowIndicatorProperties(GetActiveIndicator())
            Case "ChartLevelUp"
                ' The cast relies on SetChartMenuState, which enables this command only when a
                ' chart's drilldown level is above 0.
                CType(GetActiveIndicator(), Chart).DrilldownBack()
            Case "ChartCut"
                CutChart()
            Case "ChartCopy"
                CopyChart()
            Case "ChartPaste"
                PasteChart()
            Case "ChartExport"
                ExportChart()
            Case "ChartCopyPNGToClipboard"
                ExportChartPNGToClipboard()

            ' Also reachable from the tray context menu built in NotifyIcon_ShowContextMenu.
            Case "OpenDashboard"
                RestoreDashboard()

            Case "HelpHelp"
                Foundation.Instances.Application.AppObject.Utils.ShowHelp(0)
        End Select
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Message 1041 is answered here by restoring the dashboard and returning 1 to the sender.
    ''' Every other message goes to the base form. The attribute keeps the debugger from stepping
    ''' into this very busy method.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub WndProc(ByRef message As System.Windows.Forms.Message)
        Select Case message.Msg
            Case 1041
                RestoreDashboard()
                message.Result = New IntPtr(1)

            Case Else
                MyBase.WndProc(message)
        End Select
    End Sub

    ''' <summary>
    ''' Without a startup document, the last database is tried first, then the picker; the form
    ''' closes if both fail. With a document, AutoConnect decides, and a failure closes the form.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        If _startupDocument Is Nothing Then
            If Not Foundation.Instances.Application.Database.DatabaseObject.OpenLastDatabase() Then
                If Not Foundation.Instances.Application.Database.DatabaseObject.SelectDatabase(30, True) Then
                    Me.Close()
                End If
            End If
        Else
            If Not Foundation.Instances.Application.Database.DatabaseObject.AutoConnect(_startupDocument) Then
                Me.Close()
            End If
            ' Cleared so the startup document is used only for the first Shown event.
            _startupDocument = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The order matters: glyphs first, then the window handle is published, the event and database
    ''' objects are cached, and the controls are built. Menu state is set last because it reads the
    ''' commands and active panels those steps create.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        Me.SetMenuPictures()

        Me.BackColor = SystemColors.AppWorkspace
        Refresh()

        ' Publishes the window handle as an Int32 in the shared application instance.
        Foundation.Instances.Application.MainFormhWnd = Me.Handle.ToInt32


        'events
        _appEvents = Foundation.Instances.Application.Events

        'database
        _database = Foundation.Instances.Application.Database.DatabaseObject

        Me.InitControls()
        Me.SetMenuState()

        Me.SetStopMenuVisibility()
    End Sub

    ''' <summary>
    ''' If CloseLayout returns False, the close is cancelled and the form stays open with its
    ''' layout.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)


        If Not Me.CloseLayout() Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs only after the close went through. It closes the database and hides the tray icon.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
        Foundation.Instances.Application.Database.DatabaseObject.CloseDatabase()
        Me.NotifyIcon.Visible = False
    End Sub

    ''' <summary>
    ''' _previousWindowState remembers the last state that was not Minimized. The window hides on
    ''' minimize only when both the system-tray and hide-when-minimized settings are on.
    ''' </summary>
    Protected Overrides Sub OnLocationChanged(ByVal e As EventArgs)
        If Me.WindowState <> FormWindowState.Minimized Then
            _previousWindowState = Me.WindowState
        End If
        If CType(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardUseSystemTray), Boolean) AndAlso CType(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardHideWhenMinimized), Boolean) Then
            If Me.WindowState = FormWindowState.Minimized Then Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Escape first steps out of a drilldown. A chart at level 2 goes back to level 1 and the form
    ''' stays put. At level 0, or with no indicator or a non-chart indicator, the form minimizes.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Dim chart As IIndicator = GetActiveIndicator()
            Dim shouldMinimize As Boolean

            If chart Is Nothing Then
                shouldMinimize = True
            Else
                If chart.Type = IndicatorType.Chart Then
                    If CType(chart, Chart).DrilldownLevel = 0 Then
                        shouldMinimize = True
                    Else
                        CType(chart, Chart).DrilldownBack()
                    End If
                Else
                    shouldMinimize = True
                End If
            End If

            If shouldMinimize Then Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    'language refresh
    Private Sub HandleRefreshLanguageEvent(ByVal onLanguageChange As Boolean) Handles Me.RefreshLanguageEvent
        ' The title is the only thing refreshed here when the language changes.
        SetFormTitle()
    End Sub

    Private Sub NotifyIcon_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon.MouseDown
        ' Only the left button restores the dashboard. Other buttons leave room for the context
        ' menu.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.RestoreDashboard()
        End If
    End Sub

    Private Sub NotifyIcon_ShowContextMenu(ByRef Cancel As Boolean) Handles NotifyIcon.ShowContextMenu
        With Me.TrayContextMenu
            ' The menu is cleared and rebuilt each time it opens, so its entries never pile up. It
            ' holds Open Dashboard, Refresh All and Exit.
            .Commands.Clear()
            .Commands.Add(New Janus.Windows.UI.CommandBars.UICommand(Me.CommandManager.Commands("OpenDashboard")))
            .Commands.AddSeparator()
            .Commands.Add(New Janus.Windows.UI.CommandBars.UICommand(Me.CommandManager.Commands("ChartRefreshAll")))
            .Commands.AddSeparator()
            .Commands.Add(New Janus.Windows.UI.CommandBars.UICommand(Me.CommandManager.Commands("FileExit")))

        End With
    End Sub

    Public Sub StartBlink()
        ' Starts only when a layout is loaded and no blink is already running. The flag starts at
        ' True, so the first tick shows the neutral flag.
        If _layout IsNot Nothing AndAlso _trayTimer Is Nothing Then
            _trayFlagOn = True
            _trayTimer = New System.Windows.Forms.Timer()
            _trayTimer.Interval = TrayBlinkTimerInterval
            _trayTimer.Start()
        End If
    End Sub

    Public Sub StopBlink()
        ' After stopping, the icon is set back to the layout's level flag, so blinking never
        ' leaves the neutral flag showing.
        If _layout IsNot Nothing AndAlso _trayTimer IsNot Nothing Then
            _trayFlagOn = False
            _trayTimer.Stop()
            _trayTimer = Nothing
            Me.NotifyIcon.Icon = ChartUtils.GetFlag(_layout.Level)
        End If
    End Sub

    Private Sub _trayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _trayTimer.Tick
        ' Each tick swaps the icon between the neutral flag and the layout's level flag. With an
        ' interval of T, one full on-off cycle takes 2T.
        If Not (Me.NotifyIcon Is Nothing) And Not (_layout Is Nothing) Then
            If _trayFlagOn Then
                Me.NotifyIcon.Icon = ChartUtils.GetFlag(LimitLevel.None)
                _trayFlagOn = False
            Else
                Me.NotifyIcon.Icon = ChartUtils.GetFlag(_layout.Level)
                _trayFlagOn = True
            End If
        End If
    End Sub

#End Region

    Private Delegate Sub CompleteIndicatorRefreshDelegate(ByVal indicator As IIndicator, ByVal panel As Panel, ByVal [async] As Boolean)
    Private Delegate Sub CompleteIndicatorsRefreshDelegate()
    Private Delegate Sub IncrementProgressDelegate()

    Private Enum OrbColor As Integer
        Red = 0
        Yellow = 6
        Green = 13
        Blue = 23
        Orange = 3
        Off = 28
    End Enum

    Private Enum OrbSpeed As Integer
        None = 0
        VerySlow = 1
        Slow = 2
        Medium = 4
        Fast = 6
        VeryFast = 7
    End Enum

End Class
