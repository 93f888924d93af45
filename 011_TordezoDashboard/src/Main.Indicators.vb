' Manages the dashboard's indicators (charts and data grids) held in the panels of the open
' layout. It refreshes their data either on the UI thread or on one STA worker thread, turns chart
' limit levels into panel icons, tray icon, blinking and a serial-port orb signal, and creates,
' attaches and edits charts and grids. Refreshes share _asyncRefreshInProgress and _refreshThread:
' the starter sets them, the worker ends by marshalling a completion method onto the UI thread
' with Invoke, and that completion clears them and updates menus. Every data refresh ends with a
' flag refresh, which recomputes panel levels from charts and then the tray level from panels.
Partial Public Class Main
    Inherits Tordezo.Core.TranslatableForm

    '** Constants

    '** Private member variables

    '#################################################################################################################################
    '# Indicator management
    '#################################################################################################################################

    ' Refresh an indicator
    Private Sub RefreshIndicator(ByVal indicator As IIndicator, ByVal panel As Panel)
        ' Set the refresh flag
        indicator.SetRefreshDataPending(True)
        ' Only one worker runs at a time. If a threaded refresh is already running, this falls
        ' through to the synchronous branch and refreshes on the calling thread.
        If Application.UseMultiThreads AndAlso Not _asyncRefreshInProgress Then
            ' Refresh asynchronously
            _asyncRefreshInProgress = True
            ' Menus are updated after the flag is set so they reflect the running refresh.
            SetMenuState()
            _refreshThread = New Threading.Thread(AddressOf DoRefreshIndicator)
            ' The worker creates and calls RalleRix COM objects, so it gets a single-threaded
            ' apartment; SetApartmentState must be called before Start.
            _refreshThread.SetApartmentState(Threading.ApartmentState.STA)
            ' Thread.Start takes a single object, so indicator and panel are packed into an array
            ' that the Object overload of DoRefreshIndicator unpacks in this order.
            _refreshThread.Start(New Object() {indicator, panel})
        Else
            ' Refresh synchronously
            Cursor.Current = Cursors.WaitCursor
            ' Here the refresh runs on the UI thread, so InvokeRequired is False inside it and
            ' completion runs directly with async False.
            DoRefreshIndicator(indicator, panel)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ' This function refreshes a single indicator
    Private Sub DoRefreshIndicator(ByVal data As Object)
        ' Expects exactly the array built by RefreshIndicator: element 0 is the indicator and
        ' element 1 is the panel. Any other shape throws InvalidCastException.
        Dim dataArray() As Object = DirectCast(data, Object())
        DoRefreshIndicator(DirectCast(dataArray(0), IIndicator), _
                           DirectCast(dataArray(1), Panel))
    End Sub
    ''' <summary>
    ''' Worker body used by both paths. It obtains application and database objects, refreshes one
    ''' indicator, disposes a database created for this call, releases COM references and finally
    ''' completes the refresh on the UI thread.
    ''' </summary>
    Private Sub DoRefreshIndicator(ByVal indicator As IIndicator, _
                                   ByVal panel As Panel)

        Dim app As RalleRix.CApplication = Nothing
        Dim appObject As RalleRix.CAppObject = Nothing
        Dim db As Tordezo.Core.Database = Nothing
        Dim newConnectionCreated As Boolean

        ' On the UI thread this returns True without assigning anything, so RefreshData then
        ' receives Nothing for both app and db.
        If InitializeApplicationObjects(appObject, app, db, newConnectionCreated) Then
            'refresh the data of the indicator
            Try
                indicator.RefreshData(app, db)
            Catch ex As Exception
                Foundation.Instances.Application.ThrowException(ex)
            End Try
        End If

        ' newConnectionCreated is True only when a separate database wrapper was built for this
        ' thread. The main application's shared database is never disposed here.
        If newConnectionCreated Then
            ' destroy the database
            db.Dispose()
        End If

        ' Release references to COM objects
        If Not app Is Nothing Then
            ' app is set only on the worker-thread path, so the release happens only there. In
            ' shared mode app is the main application's object and is not released.
            If Application.UseSeparateAppObject Then
                ' ReleaseComObject drops the runtime callable wrapper's reference now instead of
                ' waiting for garbage collection of an object created on this thread.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(app)
            End If
            ' appObject is assigned on every worker path that sets app, so it is released whenever
            ' app is non-Nothing, in both separate and shared mode.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(appObject)
        End If

        ' Handle final refresh on UI thread
        If InvokeRequired Then
            ' Invoke blocks the worker until completion has run on the UI thread; True tells it to
            ' clear the async state.
            Invoke(New CompleteIndicatorRefreshDelegate(AddressOf CompleteIndicatorRefresh), indicator, panel, True)
        Else
            ' Passing False leaves _asyncRefreshInProgress alone. When this is the synchronous
            ' fallback taken while a worker runs, that worker's state stays set until its own
            ' completion.
            CompleteIndicatorRefresh(indicator, panel, False)
        End If
    End Sub

    ' Finalize an indicator refresh
    Private Sub CompleteIndicatorRefresh(ByVal indicator As IIndicator, _
                                         ByVal panel As Panel, _
                                         ByVal async As Boolean)
        ' Refresh flags
        RefreshFlags(panel)
        ' Set dirty state of layout
        SetLayoutDataDirtyState(True)
        ' Do we finish an asynchronous refresh?
        If async AndAlso _asyncRefreshInProgress Then
            ' Update menu state
            _asyncRefreshInProgress = False
            ' Clearing the reference lets AbortRefreshThread skip a thread that has already
            ' finished.
            _refreshThread = Nothing
            SetMenuState()
        End If
    End Sub

    ' Refresh indicators
    Private Sub RefreshIndicators()
        ' Check if a layout was opened
        If _layout Is Nothing Then
            ' Nothing to refresh until a layout is opened.
            Return
        End If
        ' Ready to refresh the data of all the indicators
        ' Show progress bar if more than one indicator is opened
        Dim indicatorCount As Integer = _layout.Panels.IndicatorsCount
        ' With two or more indicators a bar sized to their count is shown, e.g. 3 indicators give
        ' ShowProgress(3) and three increments of 1. With one indicator no bar is requested.
        If indicatorCount > 1 Then
            ShowProgress(indicatorCount)
        End If
        ' Set the refresh data pending
        For Each panel As Panel In _layout.Panels
            For Each indicator As IIndicator In panel.Indicators
                ' Every indicator is marked pending before the worker starts, so all of them show
                ' as pending even while earlier ones are still refreshing.
                indicator.SetRefreshDataPending(True)
            Next
        Next
        ' Now refresh
        If Application.UseMultiThreads Then
            ' Refresh asynchronously
            _asyncRefreshInProgress = True
            SetMenuState()
            _refreshThread = New Threading.Thread(AddressOf DoRefreshIndicators)
            _refreshThread.SetApartmentState(Threading.ApartmentState.STA)
            ' The layout captured now is handed to the worker, so it refreshes this layout even if
            ' _layout is replaced later.
            _refreshThread.Start(_layout)
        Else
            ' Refresh synchronously
            Cursor.Current = Cursors.WaitCursor
            DoRefreshIndicators(_layout)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Object overload matching the parameterized thread start signature.
    ''' </summary>
    Private Sub DoRefreshIndicators(ByVal layout As Object)
        DoRefreshIndicators(DirectCast(layout, Layout))
    End Sub
    Private Sub DoRefreshIndicators(ByVal layout As Layout)

        Dim app As RalleRix.CApplication = Nothing
        Dim appObject As RalleRix.CAppObject = Nothing
        Dim db As Tordezo.Core.Database = Nothing
        Dim newConnectionCreated As Boolean

        ' Same rule as the single-indicator path: on the UI thread nothing is initialized and
        ' indicators get Nothing for app and db.
        If InitializeApplicationObjects(appObject, app, db, newConnectionCreated) Then
            ' First refresh the data of all the indicators
            For Each appPanel As Panel In layout.Panels
                For Each appIndicator As IIndicator In appPanel.Indicators
                    Try
                        appIndicator.RefreshData(app, db)
                    Catch ex As Exception
                        Foundation.Instances.Application.ThrowException(ex)
                    End Try
                    ' Increment refresh progress
                    If Not _progressPanel Is Nothing Then
                        ' The progress bar is a UI control, so from the worker each increment is
                        ' marshalled with Invoke, which waits for it to finish.
                        If InvokeRequired Then
                            Invoke(New IncrementProgressDelegate(AddressOf IncrementProgress))
                        Else
                            IncrementProgress()
                        End If
                    End If
                Next
            Next
        End If

        ' Only a per-thread wrapper is disposed, never the main database used as a fallback.
        If newConnectionCreated Then
            ' destroy the database
            db.Dispose()
        End If

        ' Release references to COM objects
        If Not app Is Nothing Then
            ' In shared mode app is the main application's object and is not released.
            If Application.UseSeparateAppObject Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(app)
            End If
            System.Runtime.InteropServices.Marshal.ReleaseComObject(appObject)
        End If

        ' Handle final refresh on UI thread
        If InvokeRequired Then
            ' The completion runs on the UI thread, after all indicators are done and the COM
            ' references are released.
            Invoke(New CompleteIndicatorsRefreshDelegate(AddressOf CompleteIndicatorsRefresh))
        Else
            CompleteIndicatorsRefresh()
        End If
    End Sub

    ' Finalize an indicator set refresh
    Private Sub CompleteIndicatorsRefresh()
        ' Refresh flags
        RefreshFlags()
        ' Set dirty state of layout
        SetLayoutDataDirtyState(True)
        ' Check if asynchronous refresh finished
        If _asyncRefreshInProgress Then
            ' Update menu state
            _asyncRefreshInProgress = False
            ' This completion has no async parameter, so it clears the state whenever it is set,
            ' whichever path reached it.
            _refreshThread = Nothing
            SetMenuState()
        End If
        ' Hide progress bar
        HideProgress()
    End Sub

    ''' <summary>
    ''' Supplies the calling thread with a RalleRix application object and a database. In separate
    ''' mode it builds a new CAppObject with its own framework init, config, licences and
    ''' connection, reusing the main connection string and current user. In shared mode it wraps the
    ''' main application object. A failed step falls through to End Function and returns the default
    ''' False, with app and appObject possibly already set for the caller to release.
    ''' </summary>
    Private Function InitializeApplicationObjects(ByRef appObject As RalleRix.CAppObject, _
                                            ByRef app As RalleRix.CApplication, _
                                            ByRef database As Tordezo.Core.Database, _
                                            ByRef newConnectionCreated As Boolean) As Boolean
        Try
            If InvokeRequired Then
                If Application.UseSeparateAppObject Then
                    appObject = New RalleRix.CAppObject
                    app = appObject.Application
                    With app
                        ' The edition must be set before InitFramework. Each later step runs only
                        ' if the previous one returned True.
                        .Edition = RalleRix.EditionEnum.eeDashboardThread
                        If .InitFramework() Then
                            If .LoadConfig(Foundation.Instances.Application.Path) Then
                                If .LicensingHelper.LoadLicenses() Then
                                    ' Open connection to database
                                    Dim loginInfo As RalleRix.CLoginInfo = Nothing
                                    ' The default user gets no login info and Nothing is passed.
                                    ' Any other user logs in with the stored hashed password,
                                    ' flagged as already hashed.
                                    If Foundation.Instances.Application.Security.CurrentUser.GUID <> Foundation.Instances.Application.Security.DEFAULT_USER_GUID Then
                                        loginInfo = New RalleRix.CLoginInfo
                                        With loginInfo
                                            .UserName = Foundation.Instances.Application.Security.CurrentUser.UserName
                                            .UserType = Foundation.Instances.Application.Security.CurrentUser.UserType
                                            .Password = Foundation.Instances.Application.Security.CurrentUser.HashedPasswordStr
                                            .PasswordIsHashed = True
                                        End With
                                    End If
                                    ' The thread's connection uses the same connection string as
                                    ' the main database, so both point at the same data.
                                    If .Database.OpenDatabase("", "", , , , , Foundation.Instances.Application.Database.DatabaseObject.Connection.ConnectionString, loginInfo, -1, -1) Then
                                        ' If no wrapper is returned, the main database is used
                                        ' instead and newConnectionCreated stays False, so the
                                        ' caller will not dispose the shared one.
                                        database = Tordezo.Core.Database.GetInstance(appObject.Application.Database)
                                        If database Is Nothing Then
                                            ' An error occurred - try using main application object
                                            database = Foundation.Instances.Application.Database
                                        Else
                                            ' So that we have to destroy it after
                                            newConnectionCreated = True
                                        End If
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                    End With
                Else
                    ' Shared mode: a fresh CAppObject is pointed at the main application object.
                    ' Because UseSeparateAppObject is False, the caller releases only this wrapper
                    ' and not app.
                    appObject = New RalleRix.CAppObject
                    app = Foundation.Instances.Application.AppObject
                    database = Foundation.Instances.Application.Database
                    appObject.Application = app
                    Return True
                End If
            Else
                ' Should not be called on the UI thread!
                Return True
            End If
        Catch ex As Exception
            ' If control leaves this handler, the function returns its default value False.
            Foundation.Instances.Application.ThrowException(ex)
        End Try
    End Function

    ' Calculate the progress bar
    Private Sub IncrementProgress()
        ' The bar exists only when ShowProgress was called, i.e. for two or more indicators.
        If _progressPanel Is Nothing Then
            Return
        End If
        ' Each call adds 1 and there is no upper bound check.
        _progressPanel.ProgressBarValue += 1
    End Sub

    ' Start the auto refresh timer
    Private Sub StartAutoRefreshTimer()
        ' Check if timer is started
        If _autoRefreshTimer Is Nothing Then
            ' Create timer
            _autoRefreshTimer = New Timer
            ' The Tick handler compares indicator intervals against tick count times this same
            ' interval. Because the field has a Handles clause, assigning the timer wires its Tick
            ' handler.
            _autoRefreshTimer.Interval = AutoRefreshTimerInterval
            ' Start timer
            _autoRefreshTimer.Start()
        End If
    End Sub

    ' Stop the auto refresh timer
    Private Sub StopAutoRefreshTimer()
        ' Check if timer is started
        If Not _autoRefreshTimer Is Nothing Then
            ' Stop timer
            _autoRefreshTimer.Stop()
            ' Dropping the reference detaches the Tick handler; the next StartAutoRefreshTimer
            ' creates a new timer.
            _autoRefreshTimer = Nothing
        End If
    End Sub

    ' Handle refresh thread
    Private Sub StopRefreshThread()
        ' The worker is aborted first, so it no longer touches indicators while their pending
        ' flags and series locks are reset below.
        AbortRefreshThread()
        SetMenuState()
        HideProgress()
        ' Clear refresh pending flag in indicators
        For Each appPanel As Panel In _layout.Panels
            For Each appIndicator As IIndicator In appPanel.Indicators
                appIndicator.SetRefreshDataPending(False)
                ' chart specific
                If appIndicator.Type = IndicatorType.Chart Then
                    ' First remove all locked series
                    Dim appChart As Chart = DirectCast(appIndicator, Chart)
                    For Each series As ChartSeries In appChart.SeriesCollection
                        series.Lock = False
                    Next
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' An aborted worker may never reach its completion method, so the async flag is cleared here
    ''' instead.
    ''' </summary>
    Private Sub AbortRefreshThread()
        If Not _refreshThread Is Nothing Then
            ' Abort raises ThreadAbortException inside the worker wherever it is running.
            _refreshThread.Abort()
            _refreshThread = Nothing
        End If
        ' Clear async flag
        _asyncRefreshInProgress = False
    End Sub

    ' Refresh the main form flags
    Private Sub RefreshFlags()
        ' Skipped when no layout is open or the show-indicator-flags setting is off.
        If _layout Is Nothing OrElse _
            Not CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardShowIndicatorFlags)) Then
            Return
        End If
        For Each panel As Panel In _layout.Panels
            ' Each panel is updated with form repaint and tray refresh switched off, and both are
            ' done once after the loop. Blinking is allowed.
            RefreshFlags(panel, False, False, True)
        Next
        Me.Refresh()
        ' Refresh tray icon
        RefreshTrayFlag(True)
    End Sub

    ' Refresh flags for a given panel
    Private Sub RefreshFlags(ByVal panel As Panel)
        ' The same setting gates this overload, which repaints the form and the tray for the one
        ' panel.
        If CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardShowIndicatorFlags)) Then
            RefreshFlags(panel, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' The panel level becomes the highest GetHigherLimitLevel among its charts, using
    ''' CompareLimitLevel, which returns 1 when its first argument ranks higher. Data grids do not
    ''' contribute, so a panel without charts gets LimitLevel.None. Blinking then follows the change
    ''' from the previous level.
    ''' </summary>
    Private Sub RefreshFlags(ByVal panel As Panel, _
                             ByVal refreshForm As Boolean, _
                             ByVal refreshTray As Boolean, _
                             ByVal allowBlink As Boolean)
        ' Find higher limit level for this panel
        Dim panelLimitLevel As LimitLevel = LimitLevel.None
        For Each indicator As IIndicator In panel.Indicators
            If indicator.Type = IndicatorType.Chart Then
                Dim chartLimitLevel As LimitLevel = DirectCast(indicator, Chart).GetHigherLimitLevel
                ' Worked case: starting from None, chart A replaces it if ranked above None. Chart
                ' B then replaces A only if CompareLimitLevel(B, A) is 1, so ties keep the earlier
                ' chart's level.
                If ChartUtils.CompareLimitLevel(chartLimitLevel, panelLimitLevel) = 1 Then
                    panelLimitLevel = chartLimitLevel
                End If
            End If
        Next
        ' Save current panel limit level
        Dim previousLevel As LimitLevel = panel.Level
        ' Set new panel limit level
        panel.Level = panelLimitLevel
        ' Reflect on panel
        ShowFlag(panel)
        ' Check if blinking
        If allowBlink AndAlso panel.Level <> LimitLevel.Level5 Then
            ' A rise from the previous level starts blinking, a fall stops it, and an equal level
            ' leaves blinking as it was. A panel now at Level5 is skipped entirely.
            Select Case ChartUtils.CompareLimitLevel(panelLimitLevel, previousLevel)
                Case 1
                    ' Start blinking
                    panel.StartBlink()
                ' Unchanged level: nothing to do.
                Case 0
                Case -1
                    ' Stop blinking
                    panel.StopBlink()
            End Select
        End If
        If refreshForm Then
            Me.Refresh()
        End If
        ' Refresh tray icon
        If refreshTray Then
            RefreshTrayFlag(True)
        End If
    End Sub

    ' Refresh tray flag
    Private Sub RefreshTrayFlag()
        RefreshTrayFlag(CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardShowIndicatorFlags)))
    End Sub
    Private Sub RefreshTrayFlag(ByVal showIndicatorFlagsSetting As Boolean)
        ' With flags turned off, the tray shows the None flag and the orb is switched off.
        If Not showIndicatorFlagsSetting Then
            NotifyIcon.Icon = ChartUtils.GetFlag(LimitLevel.None)
            SendOrbData(OrbColor.Off, OrbSpeed.None)
            Return
        End If
        ' Check if opened
        If _layout Is Nothing Then
            ' Without a layout, the tray and orb are reset the same way.
            NotifyIcon.Icon = ChartUtils.GetFlag(LimitLevel.None)
            SendOrbData(OrbColor.Off, OrbSpeed.None)
            Return
        End If

        ' Get higher level
        _layout.Level = _layout.Panels.HigherLimitLevel

        ' Reflect on tray
        NotifyIcon.Icon = ChartUtils.GetFlag(_layout.Level)

        ' Check if form is blinking
        SetTrayBlinking()
    End Sub
    ''' <summary>
    ''' The form blinks if at least one panel blinks. The orb colour comes from _layout.Level as
    ''' last stored, and the speed is fast only while blinking.
    ''' </summary>
    Private Sub SetTrayBlinking()
        Dim formBlinking As Boolean
        For Each panel As Panel In _layout.Panels
            If panel.IsBlinking Then
                formBlinking = True
                Exit For
            End If
        Next
        If formBlinking Then
            StartBlink()
        Else
            StopBlink()
        End If
        ' Worked case: layout at Level2 with one blinking panel sends OrbColor.Orange with
        ' OrbSpeed.Fast. Level5 with no blinking panel sends Green with None.
        SendOrbData(GetOrbColor(_layout.Level), GetOrbSpeed(formBlinking))
    End Sub

    ' Display indicator flags for all panels
    Private Sub ShowFlags()
        ' Only redraws icons from each panel's stored Level. Unlike RefreshFlags, it recomputes no
        ' levels and changes no blinking.
        If Not CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardShowIndicatorFlags)) Then
            Return
        End If
        If Not _layout Is Nothing Then
            For Each panel As Panel In _layout.Panels
                ShowFlag(panel)
            Next
        End If
        Me.Refresh()
        RefreshTrayFlag(True)
    End Sub

    ' Display indicator flag
    Private Shared Sub ShowFlag(ByVal panel As Panel)
        ' The panel's container must be a Form; any other container throws InvalidCastException.
        DirectCast(panel.Container, Form).Icon = ChartUtils.GetFlag(panel.Level)
    End Sub

    ' Clear flags for all panels
    Private Sub ClearFlags()
        ' Stops every panel's blinking and resets its icon to the None flag, whatever the setting.
        For Each panel As Panel In _layout.Panels
            panel.StopBlink()
            DirectCast(panel.Container, Form).Icon = ChartUtils.GetFlag(LimitLevel.None)
        Next
        StopBlink()
        ' Passing False forces the tray to None and the orb off without reading the setting.
        RefreshTrayFlag(False)
        Me.Refresh()
    End Sub

    '#################################################################################################################################
    '# Chart management
    '#################################################################################################################################

    ' Create a new chart
    Private Function CreateChart() As Boolean
        Dim properties As New ChartProperties
        Dim appChart As New Chart
        appChart.Title = Foundation.Instances.Resources.GetText(Lang.NewChart, "Common")
        ' Cancelling the properties dialog returns False before any panel or chart is touched.
        If Not properties.Display(Me, appChart, _layout.IsSystem, True) Then
            Return False
        End If
        Me.Refresh()
        Cursor.Current = Cursors.WaitCursor
        ' Create panel
        Dim panel As Panel = GetActivePanel()
        ' With no active panel, a new panel is created to hold the chart.
        If panel Is Nothing Then
            panel = CreatePanel()
        End If
        If Not panel Is Nothing Then
            ' Add chart to panel
            panel.Indicators.Add(appChart)
            ' Attach chart
            If AttachChart(appChart, panel) Then
                ' The result is True once the chart is attached, even if applying settings below
                ' fails. Flags are refreshed without blinking, so a new chart never starts a
                ' blink.
                CreateChart = True
                appChart.Control.Focus()
                ' Apply properties
                If appChart.ApplySettings(True) Then
                    ' Populate chart
                    appChart.RefreshData()
                    ' Display new chart
                    appChart.RefreshChart()
                    ' Refresh flags
                    RefreshFlags(panel, True, True, False)
                    ' Set dirty state
                    SetDirtyState(True)
                End If
            End If
        End If
        Cursor.Current = Cursors.Default
    End Function

    ' Handle chart
    Private Function AttachChart(ByVal appChart As Chart, ByVal panel As Panel) As Boolean
        ' Create a new chart
        Cursor.Current = Cursors.WaitCursor
        ' On failure the cursor is reset and the default False is returned. On success the cursor
        ' stays as the wait cursor for the caller to reset.
        If appChart.Attach(panel.Container) Then
            ' Add other delegates
            AddHandler appChart.ShowPropertiesPage, AddressOf OnIndicatorShowPropertiesPage
            AddHandler appChart.ShowContextualMenu, AddressOf OnIndicatorShowContextualMenu
            AddHandler appChart.Selected, AddressOf OnIndicatorSelected
            AddHandler appChart.Unselected, AddressOf OnIndicatorUnselected
            AddHandler appChart.ChartDrilldownLevelChanged, AddressOf OnChartDrillDownLevelChanged
            ' A chart asking for new data is sent back through RefreshIndicator, so it follows the
            ' same threading and flag rules as other refreshes.
            AddHandler appChart.DoRefreshData, AddressOf OnRefreshData
            Return True
        Else
            Cursor.Current = Cursors.Default
        End If
    End Function
    ''' <summary>
    ''' Must detach the same six handlers AttachChart added, or the form keeps receiving events from
    ''' a removed chart.
    ''' </summary>
    Private Sub RemoveChartHandler(ByVal appChart As Chart)
        ' Remove delegates
        RemoveHandler appChart.ShowPropertiesPage, AddressOf OnIndicatorShowPropertiesPage
        RemoveHandler appChart.ShowContextualMenu, AddressOf OnIndicatorShowContextualMenu
        RemoveHandler appChart.Selected, AddressOf OnIndicatorSelected
        RemoveHandler appChart.Unselected, AddressOf OnIndicatorUnselected
        RemoveHandler appChart.ChartDrilldownLevelChanged, AddressOf OnChartDrillDownLevelChanged
        RemoveHandler appChart.DoRefreshData, AddressOf OnRefreshData
    End Sub

    ' Display chart properties
    Private Function ShowChartProperties(ByVal appChart As Chart) As Boolean
        ' Ask for new properties
        Dim properties As New ChartProperties
        Dim newSettings As Boolean
        If Not properties.Display(Me, appChart, _layout.IsSystem, newSettings) Then
            Return False
        End If
        ' Ok, handle new settings
        Me.Refresh()
        Cursor.Current = Cursors.WaitCursor
        ' The newSettings value from the dialog is passed on to ApplySettings. Data reload,
        ' repaint, flags and dirty state happen only if applying succeeds.
        If appChart.ApplySettings(newSettings) Then
            ' Repopulate chart
            appChart.RefreshData()
            ' Repaint chart
            appChart.RefreshChart()
            ' Refresh flags
            RefreshFlags(GetActivePanel, True, True, False)
            ' Set dirty state
            SetDirtyState(True)
            ShowChartProperties = True
        End If
        Cursor.Current = Cursors.Default
    End Function

    ' Export chart
    Private Sub ExportChart()
        ' DirectCast passes Nothing through, which the check below handles. An active indicator
        ' that is not a Chart throws InvalidCastException.
        Dim activeChart As Chart = DirectCast(GetActiveIndicator(), Chart)
        If activeChart Is Nothing Then
            Return
        End If
        ' Invoke export on chart
        activeChart.Export()
    End Sub
    Private Sub ExportChartPNGToClipboard()
        Dim activeChart As Chart = DirectCast(GetActiveIndicator(), Chart)
        If activeChart Is Nothing Then
            Return
        End If
        ' Invoke export on chart
        activeChart.CopyImageToClipboard()
    End Sub

    '#################################################################################################################################
    '# Grid management
    '#################################################################################################################################

    ' Create a new data grid
    Private Function CreateDataGrid() As Boolean
        Dim properties As New DataGridProperties
        Dim dataGrid As New DataGrid
        dataGrid.Title = Foundation.Instances.Resources.GetText(Lang.NewDataGrid, "Common")
        If Not properties.Display(dataGrid, True, _layout.IsSystem) Then
            Return True
        End If
        Me.Refresh()
        Cursor.Current = Cursors.WaitCursor
        ' Create panel
        Dim panel As Panel = GetActivePanel
        ' Like charts, a grid with no active panel gets a new one.
        If panel Is Nothing Then
            panel = CreatePanel()
        End If
        ' Add data grid to panel
        panel.Indicators.Add(dataGrid)
        ' Attach data grid
        If AttachDataGrid(dataGrid, panel) Then
            dataGrid.Control.Focus()
            ' Apply properties
            If dataGrid.ApplySettings Then
                ' Populate data grid
                dataGrid.RefreshData()
                SetDirtyState(True)
            End If
        End If
        Cursor.Current = Cursors.Default
        Return True
    End Function

    Private Function AttachDataGrid(ByVal dataGrid As DataGrid, ByVal panel As Panel) As Boolean
        ' Attach the data grid
        Cursor.Current = Cursors.WaitCursor
        ' Grids hook only the four selection and menu events; unlike charts, they have no
        ' drill-down or refresh-data handlers.
        If dataGrid.Attach(panel.Container) Then
            ' Add other delegates
            AddHandler dataGrid.ShowPropertiesPage, AddressOf OnIndicatorShowPropertiesPage
            AddHandler dataGrid.ShowContextualMenu, AddressOf OnIndicatorShowContextualMenu
            AddHandler dataGrid.Selected, AddressOf OnIndicatorSelected
            AddHandler dataGrid.Unselected, AddressOf OnIndicatorUnselected
            Return True
        Else
            Cursor.Current = Cursors.Default
        End If
    End Function

    ''' <summary>
    ''' Mirrors AttachDataGrid: it removes the same four handlers.
    ''' </summary>
    Private Sub RemoveDataGridHandler(ByVal dataGrid As DataGrid)
        ' Remove other delegates
        RemoveHandler dataGrid.ShowPropertiesPage, AddressOf OnIndicatorShowPropertiesPage
        RemoveHandler dataGrid.ShowContextualMenu, AddressOf OnIndicatorShowContextualMenu
        RemoveHandler dataGrid.Selected, AddressOf OnIndicatorSelected
        RemoveHandler dataGrid.Unselected, AddressOf OnIndicatorUnselected
    End Sub

    ' Display grid properties
    Private Function ShowDataGridProperties(ByVal dataGrid As DataGrid) As Boolean
        ' Ask for new properties
        Dim properties As New DataGridProperties
        Dim newSettings As Boolean
        If Not properties.Display(dataGrid, newSettings, _layout.IsSystem) Then
            Return False
        End If
        ' Ok, handle new settings
        Me.Refresh()
        Cursor.Current = Cursors.WaitCursor
        ' Settings are always applied, but the data is reloaded only when the dialog reported new
        ' settings.
        If dataGrid.ApplySettings Then
            If newSettings Then
                ' Repopulate data grid
                dataGrid.RefreshData()
            End If
            ' Set dirty state
            SetDirtyState(True)
            ShowDataGridProperties = True
        End If
        Cursor.Current = Cursors.Default
    End Function

    '#################################################################################################################################
    '# Orb management
    '#################################################################################################################################

    ' Get the serial port of the orb
    Private Shared Function GetOrbComPort() As Short
        ' The stored setting is converted with CShort, so a non-numeric or out-of-range value
        ' throws.
        Dim comPort As Short = CShort(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardOrbComPort))
        Return comPort
    End Function

    ' Send color and speed to the orb
    Private Shared Sub SendOrbData(ByVal color As OrbColor, ByVal speed As OrbSpeed)
        ' Only the Pro dashboard edition with the orb setting enabled sends anything; otherwise
        ' the call does nothing.
        If Foundation.Instances.Application.LicensingHelper.DashboardEdition = RalleRix.DashboardEditionEnum.ddePro AndAlso _
           CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardOrbEnabled)) Then
            ' The value color + 37 * speed is split into two base-94 digits, each shifted by 32.
            ' For a combined value of 100, the first code is Int(100 / 94 + 32) = 33.
            Dim firstCode As Integer = CInt(Int((CInt(color) + 37 * CInt(speed)) / 94 + 32))
            ' For the same combined value of 100, the second code is 100 Mod 94 + 32 = 38, so the
            ' message is "~A" followed by Chr(33) and Chr(38).
            Dim secondCode As Integer = Int((CInt(color) + 37 * CInt(speed)) Mod 94 + 32)
            Foundation.Instances.Application.Utils.UtilsObject.SendDataToSerialPort(GetOrbComPort(), "~A" & Chr(firstCode) & Chr(secondCode), "19200,n,8,1")
        End If
    End Sub

    ' Get the orb color for a limit level
    Private Shared Function GetOrbColor(ByVal limitLevel As LimitLevel) As OrbColor
        Dim color As OrbColor
        ' A level not listed leaves color at the default value of OrbColor.
        Select Case limitLevel
            Case LimitLevel.None
                color = OrbColor.Off
            Case LimitLevel.Level5
                color = OrbColor.Green
            Case LimitLevel.Level4
                color = OrbColor.Blue
            Case LimitLevel.Level3
                color = OrbColor.Yellow
            Case LimitLevel.Level2
                color = OrbColor.Orange
            Case LimitLevel.Level1
                color = OrbColor.Red
        End Select
        Return color
    End Function

    ' Get the orb speed
    Private Shared Function GetOrbSpeed(ByVal blinking As Boolean) As OrbSpeed
        ' Only two speeds are used: fast while any panel blinks, otherwise none.
        If blinking Then
            Return OrbSpeed.Fast
        Else
            Return OrbSpeed.None
        End If
    End Function

    ' Context menu (Indicator)
    Private Sub OnIndicatorShowPropertiesPage(ByVal sender As IIndicator)
        ' The properties page is ignored for read-only layouts and while a threaded refresh is
        ' running.
        If _layout.ReadOnly Then
            Return
        End If
        ' Check if asynchronous refresh is in progress
        If _asyncRefreshInProgress Then
            Return
        End If
        ShowIndicatorProperties(sender)
    End Sub

    Private Sub OnIndicatorShowContextualMenu(ByVal sender As IIndicator)
        CommandManager.ContextMenus("ChartContextMenu").Show()
    End Sub

    ''' <summary>
    ''' Layout is suspended while highlights change, so only one layout pass happens on
    ''' ResumeLayout.
    ''' </summary>
    Private Sub OnIndicatorSelected(ByVal sender As IIndicator)
        Me.SuspendLayout()
        ' Deselect all indicators except the sender 
        For Each panel As Panel In _layout.Panels
            For Each indicator As IIndicator In panel.Indicators
                ' Only other indicators that are currently highlighted are touched, leaving the
                ' sender to be highlighted last.
                If indicator IsNot sender AndAlso indicator.Highlighted Then
                    indicator.Highlight(False)
                End If
            Next
        Next
        ' Highlight the sender
        sender.Highlight(True)
        SetChartMenuState()
        Me.ResumeLayout()
    End Sub

    Private Sub OnIndicatorUnselected(ByVal sender As IIndicator)
        SetChartMenuState()
    End Sub

    Private Sub OnChartDrillDownLevelChanged(ByVal sender As Chart)
        SetChartMenuState()
    End Sub

    Private Sub OnRefreshData(ByVal sender As Chart)
        ' A chart's DoRefreshData event arrives here and is refreshed through RefreshIndicator.
        RefreshIndicator(sender)
    End Sub

    Private Sub _autoRefreshTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _autoRefreshTimer.Tick
        ' Check if auto refresh is set for each indicator
        For Each panel As Panel In _layout.Panels
            For Each indicator As IIndicator In panel.Indicators
                ' Indicators with an interval of zero or less never auto-refresh.
                If indicator.AutoRefreshInterval > 0 Then
                    indicator.AutoRefreshTickCount += 1
                    ' Worked case: a timer interval of 1000 and an indicator interval of 5000
                    ' become due on the fifth tick. In threaded mode, the first due indicator sets
                    ' _asyncRefreshInProgress, so other due indicators wait for later ticks while
                    ' their counts keep growing.
                    If Not _asyncRefreshInProgress AndAlso _
                       indicator.AutoRefreshTickCount * AutoRefreshTimerInterval >= indicator.AutoRefreshInterval Then
                        ' Refresh this indicator
                        RefreshIndicator(indicator, panel)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The closed form's Tag holds its Panel. Its blinking is stopped before removal, so the tray
    ''' no longer counts it.
    ''' </summary>
    Private Sub OnPanelClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If _layout Is Nothing Then
            Return
        End If
        ' First stop blinking for this form
        Dim panel As Panel = DirectCast(DirectCast(sender, Form).Tag, Panel)
        panel.StopBlink()
        ' Ok, remove panel
        _layout.Panels.Remove(panel)
        ' Update menu
        SetChartMenuState()
        SetPanelMenuState()
        ' Set dirty state
        SetDirtyState(True)
        ' Refresh tray
        RefreshTrayFlag()
    End Sub

    Private Sub OnPanelActivated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Check if menu needs update
        SetChartMenuState()
        SetPanelMenuState()
    End Sub

    ' Panel color or status changed
    Public Sub OnPanelBlinkStatusChanged(ByVal blinking As Boolean)
        ' Only a panel that stopped blinking triggers a recheck here; the tray keeps blinking
        ' while any other panel still blinks.
        If Not blinking Then
            ' Check if mdichild is blinking (to start/stop blinking on tray icon)
            SetTrayBlinking()
        End If
    End Sub

    ' Handle panel visual state change
    Private Sub PanelManager_MdiTabClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.Dock.MdiTabEventArgs) Handles PanelManager.MdiTabClick
        ' Stop blinking panel if user clicks on MDI tab
        If Not _layout Is Nothing Then
            For Each panel As Panel In _layout.Panels
                ' Matches the clicked tab's form to a panel container by reference, so clicking a
                ' tab stops that panel's blinking.
                If e.Tab.Form Is panel.Container Then
                    panel.StopBlink()
                End If
            Next
        End If
    End Sub

    Private Sub SetStopMenuVisibility()
        ' The stop-refresh command is shown only in multi-thread mode, the only mode that starts a
        ' refresh thread.
        CommandManager.Commands("ChartStopRefresh").Visible = BooleanToJanusBoolean(Tordezo.Dashboard.Application.UseMultiThreads)
    End Sub

End Class
