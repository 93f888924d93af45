' Runs the dashboard's main window: it opens, shows, saves and closes a layout, manages the panels
' inside it, and cuts, copies and pastes indicators between panels. The open layout is held in
' _layout. _layoutIsDirty tracks unsaved structure and _layoutDataChanged tracks unsaved data, and
' both flags update the save menu when set. Every path that replaces the layout first calls
' CloseLayout, which may prompt to save, stops refresh work, closes panels and clears state. If
' CloseLayout returns False, the caller aborts. Database open and close events drive layout
' opening and teardown, and parameter-saved events update titles, flags, tray visibility and the
' stop menu.
Imports Tordezo.Foundation
Imports Tordezo.Foundation.Graphics
Imports dotnetCHARTING.WinForms
Imports System.Data.Odbc
Imports System.Threading
Imports System.Collections.Generic
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports System.Net.Mail
Imports RalleRix
Imports DynaRegistry


Partial Public Class Main
    Inherits Tordezo.Core.TranslatableForm

#Region "Declarations"

#End Region

#Region "Properties"
    <CLSCompliant(False)> _
    Public Property StartupDocument() As MSXML2.IXMLDOMDocument2
        Get
            Return _startupDocument
        End Get
        Set(ByVal value As MSXML2.IXMLDOMDocument2)
            _startupDocument = value
        End Set
    End Property
    ''' <summary>
    ''' Layout to open when the database connection opens. _database_ConnectionOpened clears it
    ''' after the first open event, whether or not that open succeeded.
    ''' </summary>
    Public Property StartupLayoutID() As String
        Get
            Return _startupLayoutID
        End Get
        Set(ByVal value As String)
            _startupLayoutID = value
        End Set
    End Property
    ''' <summary>
    ''' Chart to focus inside the startup layout. It is only used together with StartupLayoutID and
    ''' is cleared at the same time.
    ''' </summary>
    Public Property StartupChartID() As String
        Get
            Return _startupChartID
        End Get
        Set(ByVal value As String)
            _startupChartID = value
        End Set
    End Property
#End Region

#Region "General"
    Protected ReadOnly Property CommandsManager() As Janus.Windows.UI.CommandBars.UICommandManager
        Get
            Return CommandManager
        End Get
    End Property
    ''' <summary>
    ''' The tray menu shares the command manager's image list, and the tray icon starts at the flag
    ''' for LimitLevel.None. The icon is visible only when the system-tray setting is on.
    ''' </summary>
    Protected Overridable Sub InitControls()
        StatusBar.TabStop = False
        InitPanelManager()
        TrayContextMenu.ImageList = CommandManager.ImageList
        NotifyIcon.ContextMenu = TrayContextMenu
        NotifyIcon.Icon = ChartUtils.GetFlag(LimitLevel.None)
        NotifyIcon.Visible = CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardUseSystemTray))
    End Sub
    ''' <summary>
    ''' Brings the window back from the tray. It restores the state saved before minimizing instead
    ''' of always forcing Normal.
    ''' </summary>
    Private Sub RestoreDashboard()
        Show()
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = _previousWindowState
        Activate()
    End Sub
    ''' <summary>
    ''' Creates the status-bar progress panel on the first call and reuses it afterwards. On reuse
    ''' only the value is reset, so progressMaxValue applies only at creation. For example,
    ''' ShowProgress(10) followed by ShowProgress(20) keeps a maximum of 10 until HideProgress runs.
    ''' </summary>
    Private Sub ShowProgress(ByVal progressMaxValue As Integer)
        If _progressPanel Is Nothing Then
            _progressPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel
            With _progressPanel
                .PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
                .ProgressBarMaxValue = progressMaxValue
                .MinWidth = 120
                .AutoSize = StatusBarPanelAutoSize.None
                .ProgressBarValue = 0
            End With
            Me.StatusBar.Panels.Add(_progressPanel)
        Else
            _progressPanel.ProgressBarValue = 0
        End If
    End Sub
    ''' <summary>
    ''' Removes the panel and drops the reference, so the next ShowProgress builds a fresh panel
    ''' with the new maximum.
    ''' </summary>
    Private Sub HideProgress()
        If Not _progressPanel Is Nothing Then
            Me.StatusBar.Panels.Remove(_progressPanel)
            _progressPanel = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Picks the window caption by licensed edition: one text for standard, one for pro, and a
    ''' third for any other edition.
    ''' </summary>
    Private Sub SetFormTitle()
        Select Case Instances.Application.LicensingHelper.DashboardEdition
            Case DashboardEditionEnum.ddeStandard
                Me.Text = Instances.Resources.GetText(374, "Common")
            Case DashboardEditionEnum.ddePro
                Me.Text = Instances.Resources.GetText(373, "Common")
            Case Else
                Me.Text = Instances.Resources.GetText(375, "Common")
        End Select
    End Sub
    ''' <summary>
    ''' Application messages go to the first status-bar panel. The second panel holds the layout
    ''' title (see RefreshLayoutInfo).
    ''' </summary>
    Private Sub _appEvents_DisplayInfo(ByVal Message As String) Handles _appEvents.DisplayInfo
        Me.StatusBar.Panels(0).Text = Message
    End Sub
    ''' <summary>
    ''' A newly loaded configuration can change the edition and the threading setting, so the title
    ''' and the stop menu are recomputed.
    ''' </summary>
    Private Sub _appEvents_ConfigurationFileLoaded() Handles _appEvents.ConfigurationFileLoaded
        SetFormTitle()
        SetStopMenuVisibility()
    End Sub
    ''' <summary>
    ''' Only framework settings are handled, and each one updates just what depends on it. The
    ''' display-mode and time-stamp settings retitle every chart and grid, and charts are also
    ''' redrawn. The flag setting refreshes or clears flags, the tray setting toggles the icon, the
    ''' mail settings refresh the tray flag, and the thread setting toggles the stop menu.
    ''' </summary>
    Private Sub _appEvents_ParameterSaved(ByVal Parameter As RalleRix.CParamEditorParameter) Handles _appEvents.ParameterSaved
        If Parameter.DataLocation = RalleRix.DataLocationEnum.dlFramework AndAlso Parameter.SourceType = RalleRix.ParameterSourceTypeEnum.pstSetting Then
            Select Case CType(Parameter.SourceValue, DalbeDor)
                Case DalbeDor.dasDashboardShowDatabindingModeInfo, DalbeDor.dasDashboardShowQueryResultTimeStamp
                    ' With no layout open there are no indicators to retitle.
                    If Not _layout Is Nothing Then
                        Dim panel As Panel
                        Dim indicator As IIndicator
                        For Each panel In _layout.Panels
                            For Each indicator In panel.Indicators
                                Select Case indicator.Type
                                    Case IndicatorType.Chart
                                        Dim ch As Chart = CType(indicator, Chart)
                                        ch.SetTitle()
                                        ch.RefreshChart()
                                    Case IndicatorType.DataGrid
                                        Dim dg As DataGrid = CType(indicator, DataGrid)
                                        dg.SetTitle()
                                End Select
                            Next
                        Next
                    End If
                Case DalbeDor.dasDashboardShowIndicatorFlags
                    If Not _layout Is Nothing Then
                        If CBool(Parameter.Value) Then
                            RefreshFlags()
                        Else
                            ClearFlags()
                        End If
                    End If
                Case DalbeDor.dasDashboardUseSystemTray
                    NotifyIcon.Visible = CBool(Parameter.Value)
                Case DalbeDor.SendMailTo, DalbeDor.SendMailSubject
                    RefreshTrayFlag()
                Case DalbeDor.dasDashboardRunRefreshInNewThread
                    SetStopMenuVisibility()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns True at once when no connection is open. Otherwise it asks the user. Yes closes the
    ''' database, which still returns False if the layout close is cancelled. No falls through to
    ''' the function's default of False.
    ''' </summary>
    Private Function AskCloseDatabase() As Boolean
        If Instances.Application.Database.Connection Is Nothing Then
            Return True
        End If
        Dim result As DialogResult = MessageBox.Show(Instances.Resources.GetText(Lang.MustCloseCurrentCompany, "Common"), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = System.Windows.Forms.DialogResult.Yes Then
            Return CloseDatabase()
        End If
    End Function
    ''' <summary>
    ''' The layout is closed first so its save prompt can cancel the whole operation. The database
    ''' is closed only after that succeeds.
    ''' </summary>
    Private Function CloseDatabase() As Boolean
        If CloseLayout() Then
            Instances.Application.Database.CloseDatabase()
            Return True
        End If
    End Function
    ''' <summary>
    ''' The connection string and database ID are read before closing, because both come from the
    ''' open connection. It then clears automatic login and the stored password under the database's
    ''' Security key. Finally it reopens with the captured connection string and an empty user name
    ''' and password.
    ''' </summary>
    Private Sub ChangeUSer()
        Dim connectionString As String = Instances.Application.Database.DatabaseObject.Connection.ConnectionString
        Dim databaseID As String = Instances.Application.Database.DatabaseID
        If Not AskCloseDatabase() Then Exit Sub
        With Instances.Application.Registry
            .SaveSetting(RegistryRootEnum.eCURRENT_USER, "Security\" & databaseID, "AutoLogin", "0")
            .SaveSetting(RegistryRootEnum.eCURRENT_USER, "Security\" & databaseID, "Password", "")
        End With
        Instances.Application.Database.DatabaseObject.OpenDatabase("", "", Nothing, Nothing, Nothing, 30, connectionString, Nothing, -1, -1)
    End Sub
    ''' <summary>
    ''' Clears the cut/copy buffer so no indicator from the closed connection can be pasted later,
    ''' then closes the layout and updates the menus.
    ''' </summary>
    Private Sub _database_ConnectionClosed(ByVal databaseID As String) Handles _database.ConnectionClosed
        _copyIndicator = Nothing
        CloseLayout()
        SetMenuState()
    End Sub
    ''' <summary>
    ''' On a successful open, it enables saving and menus, then opens either the startup layout and
    ''' chart or the default layout. The startup IDs are cleared in every case, so later reconnects
    ''' open the default layout.
    ''' </summary>
    Private Sub _database_ConnectionOpened(ByRef result As Boolean, ByRef LoginInfo As RalleRix.CLoginInfo) Handles _database.ConnectionOpened
        If result Then
            SetAllowLayoutSave()
            SetMenuState()
            If _startupLayoutID = "" Then
                OpenDefaultLayout()
            Else
                OpenLayout(_startupLayoutID, _startupChartID)
            End If
        End If
        _startupChartID = ""
        _startupLayoutID = ""
    End Sub
#End Region

#Region "Paneling"
    ''' <summary>
    ''' Panels are shown as tabbed MDI children with their form icons. Tabs have no close button, so
    ''' panels close through the ClosePanel command.
    ''' </summary>
    Private Sub InitPanelManager()
        With PanelManager
            .UseThemes = True
            .VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
            .TabbedMdi = True
            .TabbedMdiSettings.UseFormIcons = True
            .TabbedMdiSettings.ScrollButtons = Janus.Windows.UI.Dock.TabScrollButtons.None
            .TabbedMdiSettings.TabCaptionTrimming = StringTrimming.EllipsisCharacter
            .TabbedMdiSettings.ShowCloseButton = False
        End With
    End Sub
    ''' <summary>
    ''' Creates a layout first when none is open. It returns Nothing if that is refused, either by
    ''' the layout limit or a cancelled close. The panel is added to the layout before it is
    ''' attached, and the layout is marked dirty.
    ''' </summary>
    Private Function CreatePanel() As Panel
        If _layout Is Nothing Then
            If Not CreateLayout() Then
                Return Nothing
            End If
        End If
        Dim panel As New Panel
        panel.Name = Instances.Resources.GetText(Lang.NewPanel, "Common")
        _layout.Panels.Add(panel)
        If AttachPanel(panel) Then
            panel.Show()
            SetPanelMenuState()
            SetDirtyState(True)
            Return panel
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Gives the panel a new container form hosted by this window and subscribes to its close,
    ''' activation and blink events. It always returns True. CloseLayout removes the Closed handler
    ''' before closing panels, so OnPanelClosed is not raised during teardown.
    ''' </summary>
    Private Function AttachPanel(ByVal panel As Panel) As Boolean
        panel.Attach(New ControlsContainer, Me)
        AddHandler CType(panel.Container, Form).Closed, AddressOf OnPanelClosed
        AddHandler panel.BlinkStatusChanged, AddressOf OnPanelBlinkStatusChanged
        AddHandler CType(panel.Container, Form).Activated, AddressOf OnPanelActivated
        Return True
    End Function
    ''' <summary>
    ''' Closing the container form raises Closed, which OnPanelClosed handles. The tray flag is
    ''' recomputed afterwards.
    ''' </summary>
    Private Sub ClosePanel()
        Dim panel As Panel = GetActivePanel()
        If panel Is Nothing Then Return
        CType(panel.Container, Form).Close()
        RefreshTrayFlag()
    End Sub
    ''' <summary>
    ''' The dialog is told whether the layout is a system layout. The layout becomes dirty only when
    ''' Display returns True.
    ''' </summary>
    Private Sub RenamePanel()
        Dim panel As Panel = GetActivePanel()
        If panel Is Nothing Then Return
        Dim frm As New PanelProperties
        If frm.Display(panel, _layout.IsSystem) Then
            SetDirtyState(True)
        End If
    End Sub
    ''' <summary>
    ''' Finds the panel whose container is the active MDI child form. Returns Nothing when no layout
    ''' is open.
    ''' </summary>
    Private Function GetActivePanel() As Panel
        If _layout Is Nothing Then Return Nothing
        Return _layout.Panels(Me.ActiveMdiChild)
    End Function
    ''' <summary>
    ''' The structure dirty flag decides whether CloseLayout prompts to save.
    ''' </summary>
    Private Sub SetDirtyState(ByVal value As Boolean)
        _layoutIsDirty = value
        SetSaveMenuState()
    End Sub
    ''' <summary>
    ''' Data changes are tracked apart from structure changes. Only this flag triggers the silent
    ''' save in AutoSaveLayoutData.
    ''' </summary>
    Private Sub SetLayoutDataDirtyState(ByVal value As Boolean)
        _layoutDataChanged = value
        SetSaveMenuState()
    End Sub
#End Region

#Region "Layout"
    ''' <summary>
    ''' Binds the layout's panel collection to the panel manager. It must run after each new
    ''' assignment to _layout and before any panel is shown.
    ''' </summary>
    Private Sub InitializeLayout()
        _layout.Panels.Attach(PanelManager)
    End Sub
    ''' <summary>
    ''' Refuses when the layout limit is reached or when closing the current layout is cancelled.
    ''' Otherwise it replaces the current layout with an empty one named with the new-layout text.
    ''' </summary>
    Private Function CreateLayout() As Boolean
        If Not Utils.CanCreateNewLayout Then
            Utils.ShowMaxLayoutMessage()
            Return False
        End If
        If Not CloseLayout() Then Return False
        _layout = New Layout
        InitializeLayout()
        _layout.Name = Instances.Resources.GetText(Lang.NewLayout, "Common")
        RefreshLayoutInfo()
        Return True
    End Function
    ''' <summary>
    ''' With no ID, the user picks from the layout manager. With an ID, the layout is loaded
    ''' directly and dropped if loading fails. The current layout is closed first, so a failed load
    ''' or cancelled pick leaves no layout open. A successfully opened layout's ID is remembered as
    ''' the last used one.
    ''' </summary>
    Private Sub OpenLayout(Optional ByVal layoutID As String = "", Optional ByVal chartID As String = "")
        If Not CloseLayout() Then Exit Sub
        Dim result As Layout
        If layoutID = "" Then
            Dim manager As New LayoutManager
            result = manager.SelectLayout(Me)
        Else
            result = New Layout
            If Not result.Load(layoutID) Then result = Nothing
        End If
        If result Is Nothing Then Exit Sub
        _layout = result
        InitializeLayout()
        SaveLastUsedLayoutID()
        ShowLayout(chartID)
    End Sub
    ''' <summary>
    ''' Attaches and shows every panel and its charts and grids, noting the panel and chart whose ID
    ''' equals chartID. It then focuses that chart, or else the first panel and its first indicator.
    ''' Next it updates the menus and status bar and either refreshes data or only shows flags,
    ''' depending on the auto-refresh setting. Finally it starts the refresh timer.
    ''' </summary>
    Private Sub ShowLayout(Optional ByVal chartID As String = "")
        Dim activePanel As Panel = Nothing
        Dim activeIndicator As IIndicator = Nothing
        Dim panel As Panel
        Dim indicator As IIndicator
        For Each panel In _layout.Panels
            AttachPanel(panel)
            panel.Show()
            For Each indicator In panel.Indicators
                Select Case indicator.Type
                    Case IndicatorType.Chart
                        Dim ch As Chart = CType(indicator, Chart)
                        ' The loop keeps scanning after a match, so if two charts share an ID, the
                        ' last one wins.
                        If chartID <> "" Then
                            If ch.ID = chartID Then
                                activePanel = panel
                                activeIndicator = indicator
                            End If
                        End If
                        AttachChart(ch, panel)
                    Case IndicatorType.DataGrid
                        Dim dg As DataGrid = CType(indicator, DataGrid)
                        AttachDataGrid(dg, panel)
                End Select
            Next
        Next
        ' Fallback when no chart matched. For example, with chartID "" and two panels, the first
        ' panel and its first indicator receive focus.
        If activePanel Is Nothing AndAlso _layout.Panels.Count > 0 Then
            activePanel = _layout.Panels(0)
            If activeIndicator Is Nothing AndAlso activePanel.Indicators.Count > 0 Then
                activeIndicator = activePanel.Indicators(0)
            End If
        End If
        If Not activePanel Is Nothing Then
            activePanel.Container.Focus()
            If Not activeIndicator Is Nothing Then
                activeIndicator.Control.Focus()
            End If
        End If
        SetMenuState()
        RefreshLayoutInfo()
        ' Repaints before any data refresh, so the layout is drawn before loading starts.
        Me.Refresh()
        If CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardAutoRefreshDataOnLayoutOpen)) Then
            RefreshIndicators()
        Else
            ShowFlags()
        End If
        StartAutoRefreshTimer()
    End Sub
    ''' <summary>
    ''' Opens the default layout only if the user may see it. Layouts without an owner go through
    ''' the view-permission check. Owned layouts open for their owner, compared case-insensitively,
    ''' or for a power user. If access is denied, a message is shown and the remembered layout is
    ''' deleted. If nothing opened and at least one layout exists, the layout picker is shown.
    ''' </summary>
    Private Sub OpenDefaultLayout()
        Dim layoutID As String = ChartUtils.DefaultLayoutID
        Dim defaultLayoutSuccessfullyOpened As Boolean
        If layoutID <> "" Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim accessOK As Boolean
            Dim l As New Layout
            l = New Layout
            If l.Load(layoutID) Then
                If l.Owner = "" Then
                    accessOK = Instances.Application.Security.CheckDashboardLayoutAccessByID(l.ID, Instances.Application.Utils.GetPermissionViewGUID, "")
                Else
                    accessOK = System.String.Compare(l.Owner, Instances.Application.Security.CurrentUser.UserName, True, Globalization.CultureInfo.InvariantCulture) = 0 Or Instances.Application.Security.CurrentUser.PowerUser = True
                End If
                If accessOK Then
                    _layout = l
                    InitializeLayout()
                    ShowLayout()
                    defaultLayoutSuccessfullyOpened = True
                Else
                    MessageBox.Show(Instances.Resources.GetText(Lang.CannotOpenLastUsedLayoutAccessDenied, "Common"), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ClearLastLayoutInfo()
                End If
            End If
            ' The wait cursor covers both the load and the permission check. It is reset even when
            ' loading fails.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
        ' A failed load also falls through to the picker here.
        If Not defaultLayoutSuccessfullyOpened AndAlso GetLayoutsCount() > 0 Then OpenLayout()
    End Sub
    ''' <summary>
    ''' Returns 0 when the collection fails to load, because the function then ends without setting
    ''' a value.
    ''' </summary>
    Private Shared Function GetLayoutsCount() As Integer
        Dim list As New LayoutsCollection
        If list.Load(False) Then Return list.Count
    End Function
    ''' <summary>
    ''' Returns True with nothing to do when no layout is open. A dirty, writable layout, when
    ''' saving is allowed, triggers a Yes/No/Cancel prompt. Yes saves and aborts if the save fails,
    ''' No discards, and Cancel aborts. Changed data is auto-saved only when no prompt was needed.
    ''' </summary>
    Private Function CloseLayout() As Boolean
        If _layout Is Nothing Then Return True
        Dim OK As Boolean
        Dim autoSaveData As Boolean
        If _layoutIsDirty And Not _layout.ReadOnly And _allowLayoutsSave Then
            Dim result As DialogResult = MessageBox.Show(String.Format(Instances.Resources.GetText(Lang.LayoutHasChangedDoyouWantToSaveChanges, "Common"), _layout.Title), Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3, MessageBoxOptions.DefaultDesktopOnly)
            Select Case result
                Case System.Windows.Forms.DialogResult.Yes
                    OK = SaveLayout(False, False, True)
                Case System.Windows.Forms.DialogResult.No
                    OK = True
                Case System.Windows.Forms.DialogResult.Cancel
                    Return False
            End Select
        Else
            OK = True
            autoSaveData = True
        End If
        If Not OK Then Return False

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The timer and any refresh thread are stopped before panels are torn down, so no refresh
        ' runs against a closing panel.
        StopAutoRefreshTimer()
        AbortRefreshThread()
        HideProgress()

        If autoSaveData Then
            AutoSaveLayoutData()
        End If

        ' Layout is suspended while each panel closes, so the window does not re-lay itself out
        ' once per panel.
        SuspendLayout()
        PanelManager.SuspendPanelLayout()
        Dim panel As Panel
        For Each panel In _layout.Panels
            RemoveHandler CType(panel.Container, Form).Closed, AddressOf OnPanelClosed
            panel.Close()
        Next
        ' _layout is cleared before the flags and menus are reset, so those updates see no open
        ' layout.
        _layout.Panels.Clear()
        _layout = Nothing
        SetDirtyState(False)
        SetLayoutDataDirtyState(False)
        SetMenuState()
        RefreshLayoutInfo()
        RefreshTrayFlag()
        PanelManager.ResumePanelLayout()
        ResumeLayout()
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Return True
    End Function
    ''' <summary>
    ''' Saves silently, without updating changed fields, and only if all of these hold: data
    ''' changed, the auto-save setting is on, a layout is open, its structure is not dirty (that
    ''' case is prompted instead), saving is allowed, and the layout is writable.
    ''' </summary>
    Private Sub AutoSaveLayoutData()
        If Not _layoutDataChanged OrElse Not CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardAutoSaveData)) Then Exit Sub
        If _layout Is Nothing Then Exit Sub
        If _layoutIsDirty Then Exit Sub
        If Not _allowLayoutsSave OrElse _layout.ReadOnly Then Exit Sub
        SaveLayout(False, True, False)
    End Sub
    ''' <summary>
    ''' Returns True only when _layout.Save succeeds, and then clears both dirty flags. A dirty
    ''' system layout is forced into save-as when editing system layouts is not allowed. A layout
    ''' with an empty ID always gets the properties dialog. Save-as shows the dialog in duplicate
    ''' mode and calls Reset on the layout before saving.
    ''' </summary>
    Private Function SaveLayout(Optional ByVal showSaveAsDialog As Boolean = False, Optional ByVal silent As Boolean = False, Optional ByVal setUpdatedFields As Boolean = True) As Boolean

        Dim allowSaveSystemLayouts As Boolean = CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardAllowSystemLayoutsEdition))

        ' Returns the default False before the cursor is changed.
        If _layout Is Nothing Then Exit Function
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If _layout.IsSystem And Not allowSaveSystemLayouts And _layoutIsDirty Then
            showSaveAsDialog = True
        End If

        Dim saveLayoutProperties As Boolean

        Dim result As Boolean
        If _layout.ID = "" Then
            result = ShowLayoutProperties()
            saveLayoutProperties = True
        ElseIf showSaveAsDialog Then
            result = ShowLayoutProperties(True)
            If result Then
                _layout.Reset()
                saveLayoutProperties = True
            End If
        Else
            result = True
        End If

        Dim saved As Boolean
        ' Cancelling the properties dialog leaves result False, so nothing is saved and both dirty
        ' flags stay set.
        If result AndAlso _layout.Save(True, silent, setUpdatedFields, False) Then
            SetDirtyState(False)
            SetLayoutDataDirtyState(False)
            ' Menus and the remembered last layout are updated only when properties were edited,
            ' meaning a new layout or a save-as.
            If saveLayoutProperties Then
                SetMenuState()
                SaveLastUsedLayoutID()
            End If
            saved = True
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default
        Return saved
    End Function
    ''' <summary>
    ''' Returns True only when the dialog is accepted, after updating the title in the status bar.
    ''' duplicate is True for the save-as path.
    ''' </summary>
    Private Function ShowLayoutProperties(Optional ByVal duplicate As Boolean = False) As Boolean
        Dim properties As New LayoutProperties
        If properties.Display(Me, _layout, duplicate) Then
            RefreshLayoutInfo()
            Return True
        End If
    End Function
    ''' <summary>
    ''' The second status-bar panel shows the open layout's title, or is blank when no layout is
    ''' open.
    ''' </summary>
    Private Sub RefreshLayoutInfo()
        If _layout Is Nothing Then
            Me.StatusBar.Panels(1).Text = ""
            Return
        End If
        Me.StatusBar.Panels(1).Text = _layout.Title
    End Sub
    ''' <summary>
    ''' Deletes the remembered layout for the current user and database ID, the same key that
    ''' SaveLastUsedLayoutID writes.
    ''' </summary>
    Private Shared Sub ClearLastLayoutInfo()
        Instances.Application.Registry.DeleteSetting(RegistryRootEnum.eCURRENT_USER, "Dashboard\Options\" & Instances.Application.Database.DatabaseID, "LastLayout")
    End Sub
    ''' <summary>
    ''' Stores the open layout's ID under the per-database options key. Requires _layout to be set.
    ''' </summary>
    Private Sub SaveLastUsedLayoutID()
        With _layout
            Instances.Application.Registry.SaveSetting(RegistryRootEnum.eCURRENT_USER, "Dashboard\Options\" & Instances.Application.Database.DatabaseID, "LastLayout", .ID)
        End With
    End Sub
#End Region

#Region "Creating indicators"
    ''' <summary>
    ''' Makes sure a layout exists, asks for the indicator type and delegates to the matching create
    ''' method. Returns False if the layout cannot be created, the selector is cancelled, or the
    ''' type is neither chart nor grid.
    ''' </summary>
    Private Function CreateIndicator() As Boolean
        If _layout Is Nothing Then
            If Not CreateLayout() Then
                Exit Function
            End If
        End If
        Dim frm As New IndicatorTypeSelector
        Dim iType As IndicatorType
        If frm.Display(iType) Then
            Select Case iType
                Case IndicatorType.Chart
                    Return CreateChart()
                Case IndicatorType.DataGrid
                    Return CreateDataGrid()
            End Select
        End If
    End Function
#End Region

#Region "Editing indicators"
    ''' <summary>
    ''' Returns Nothing when there is no layout, no active panel, or no active indicator on that
    ''' panel.
    ''' </summary>
    Private Function GetActiveIndicator() As IIndicator
        Dim panel As Panel = GetActivePanel()
        If panel Is Nothing Then Return Nothing
        Return panel.ActiveIndicator
    End Function
    ''' <summary>
    ''' Opens the property dialog that matches the indicator type; any other type is ignored.
    ''' </summary>
    Private Sub ShowIndicatorProperties(ByVal indicator As IIndicator)
        Select Case indicator.Type
            Case IndicatorType.Chart
                ShowChartProperties(CType(indicator, Chart))
            Case IndicatorType.DataGrid
                ShowDataGridProperties(CType(indicator, DataGrid))
        End Select
    End Sub
#End Region

#Region "Deleting indicators"
    ''' <summary>
    ''' Removes the active indicator from the panel's model and its control from the container form.
    ''' If the control's parent is not the container itself, the parent is removed, so any wrapping
    ''' control goes too. If no indicator is active afterwards, focus moves to the last remaining
    ''' one. Flags are then refreshed and the layout is marked dirty.
    ''' </summary>
    Private Sub DeleteIndicator()
        Dim panel As Panel = GetActivePanel()
        If panel Is Nothing Then Return
        Dim indicator As IIndicator = GetActiveIndicator()
        If indicator Is Nothing Then Return
        panel.Indicators.Remove(indicator)
        If TypeOf indicator.Control.Parent Is ControlsContainer Then
            CType(panel.Container, Form).Controls.Remove(indicator.Control)
        Else
            CType(panel.Container, Form).Controls.Remove(indicator.Control.Parent)
        End If
        OnIndicatorUnselected(indicator)
        If GetActiveIndicator() Is Nothing AndAlso panel.Indicators.Count > 0 Then panel.Indicators.Item(panel.Indicators.Count - 1).Control.Focus()

        RefreshFlags(panel)
        SetDirtyState(True)
    End Sub
#End Region

#Region "Copying indicators"
    ''' <summary>
    ''' When a text box has focus, it cuts the selected text to the clipboard instead. Otherwise the
    ''' active indicator is deleted, its handlers are removed, and the object itself is kept in
    ''' _copyIndicator for pasting. Charts are cut only at drilldown level 0; a drilled-down chart
    ''' is left as it is.
    ''' </summary>
    Private Sub CutChart()
        Dim indicator As IIndicator = GetActiveIndicator()
        If indicator Is Nothing Then Return
        Dim textBox As TextBox = GetActiveTextBox()
        If GetActiveTextBox() Is Nothing Then
            Select Case indicator.Type
                Case IndicatorType.Chart
                    Dim ch As Chart = CType(indicator, Chart)
                    If ch.DrilldownLevel = 0 Then
                        DeleteIndicator()
                        Me.RemoveChartHandler(ch)
                        _copyIndicator = ch
                        SetChartMenuState()
                    End If
                Case IndicatorType.DataGrid
                    Dim dg As DataGrid = CType(indicator, DataGrid)
                    DeleteIndicator()
                    Me.RemoveDataGridHandler(dg)
                    _copyIndicator = dg
                    SetChartMenuState()
            End Select
        Else
            System.Windows.Forms.Clipboard.SetText(textBox.SelectedText)
            textBox.SelectedText = ""
        End If
    End Sub
    ''' <summary>
    ''' Unlike cut, copy stores a clone in _copyIndicator, so the original stays on its panel. As
    ''' with cut, charts are copied only at drilldown level 0, and text-box focus copies the
    ''' selected text instead.
    ''' </summary>
    Private Sub CopyChart()
        Dim indicator As IIndicator = GetActiveIndicator()
        If indicator Is Nothing Then Return
        Dim textBox As TextBox = GetActiveTextBox()
        If GetActiveTextBox() Is Nothing Then
            Select Case indicator.Type
                Case IndicatorType.Chart
                    Dim ch As Chart = CType(indicator, Chart)
                    If ch.DrilldownLevel = 0 Then
                        _copyIndicator = ch.GetClone(True, False, True)
                        SetChartMenuState()
                    End If
                Case IndicatorType.DataGrid
                    Dim dg As DataGrid = CType(indicator, DataGrid)
                    _copyIndicator = dg.GetClone(False, True)
                    SetChartMenuState()
            End Select
        Else
            System.Windows.Forms.Clipboard.SetText(textBox.SelectedText)
        End If
    End Sub
    ''' <summary>
    ''' When a text box has focus, the clipboard text is pasted into it. Otherwise the buffered
    ''' indicator is added to the active panel and attached by type. The buffer is cleared before
    ''' adding, so each cut or copy can be pasted once. With no active panel, the buffer is kept.
    ''' </summary>
    Private Sub PasteChart()
        Dim indicator As IIndicator = _copyIndicator
        If indicator Is Nothing Then Exit Sub
        Dim textBox As TextBox = GetActiveTextBox()
        If GetActiveTextBox() Is Nothing Then
            Dim panel As Panel = GetActivePanel()
            If panel Is Nothing Then Exit Sub
            _copyIndicator = Nothing
            panel.Indicators.Add(indicator)
            Select Case indicator.Type
                Case IndicatorType.Chart
                    AttachChart(CType(indicator, Chart), panel)
                Case IndicatorType.DataGrid
                    AttachDataGrid(CType(indicator, DataGrid), panel)
            End Select
            indicator.Control.Focus()
            OnIndicatorSelected(indicator)
            SetChartMenuState()
            RefreshFlags()
            SetDirtyState(True)
        Else
            textBox.SelectedText = System.Windows.Forms.Clipboard.GetText
        End If
    End Sub
    ''' <summary>
    ''' Returns the focused control of the active MDI child when that control is a TextBox. This
    ''' decides whether cut, copy and paste act on text or on indicators.
    ''' </summary>
    Private Function GetActiveTextBox() As TextBox
        If Not Me.ActiveMdiChild Is Nothing AndAlso TypeOf Me.ActiveMdiChild.ActiveControl Is TextBox Then
            Return CType(Me.ActiveMdiChild.ActiveControl, TextBox)
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region "Indicator Refresh"
    ''' <summary>
    ''' Refreshes the active panel's active indicator through the two-argument overload. Does
    ''' nothing when no panel is active.
    ''' </summary>
    Private Sub RefreshIndicator()
        Dim panel As Panel = GetActivePanel()
        If panel Is Nothing Then Return
        Dim indicator As IIndicator = panel.ActiveIndicator
        RefreshIndicator(indicator, panel)
    End Sub
    ''' <summary>
    ''' Refreshes the given indicator against the active panel, which is Nothing when no layout is
    ''' open.
    ''' </summary>
    Private Sub RefreshIndicator(ByVal indicator As IIndicator)
        RefreshIndicator(indicator, GetActivePanel)
    End Sub
#End Region

End Class
