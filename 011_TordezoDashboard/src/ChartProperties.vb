' Edits a chart's type, look, series and data bindings in a modal dialog that works on a clone and
' copies the clone back only when OK passes validation. Display clones the chart, makes sure it
' has a series, shows the form and, after a saved close, hands the clone to CopyFromClone. On Load
' the form arranges itself either as tabs or in the designer layout, fills its lists and attaches
' the clone to the preview box. Control handlers then write straight into the clone, or into
' _chartSeries for the series picked in SeriesList, and redraw the preview. The _loading,
' _loadingSeriesInfo and two _ignore flags stop handlers from writing back while the code itself
' fills controls.
Option Strict On

Imports Tordezo.Common.Components
Imports Tordezo.Dashboard.Utils
Imports Tordezo.Foundation

Public Class ChartProperties
    Inherits Tordezo.Core.TranslatableForm

    ''' <summary>
    ''' Direction for MoveSeries; only Up is tested when choosing the target index, so any other
    ''' value moves the series down.
    ''' </summary>
    Private Enum MoveDirection
        Up = 1
        Down
    End Enum

#Region "Constants"

    ' Tabs
    Const TAB_CHART_TYPE As Integer = 0
    ''' <summary>
    ''' These indexes follow the order in which InitTabMode adds the main pages: style, series,
    ''' advanced, preview.
    ''' </summary>
    Const TAB_SERIES As Integer = 1
    Const TAB_ADVANDED As Integer = 2
    Const TAB_PREVIEW As Integer = 3

    ' Series tabs
    Const TAB_SERIES_INFO As Integer = 0
    ''' <summary>
    ''' Indexes of the style and data source sub-tabs that InitTabMode places inside the series
    ''' page.
    ''' </summary>
    Const TAB_SERIES_DATA_SOURCE As Integer = 1

#End Region

#Region "Members"

    ''' <summary>
    ''' Working clone that every handler edits; the caller's chart is only changed through
    ''' CopyFromClone once the dialog is saved.
    ''' </summary>
    Private _chart As Chart
    ''' <summary>
    ''' Series shown in the series editors; set by the SeriesList selection handler or by AddSeries,
    ''' and Nothing until the first series is selected.
    ''' </summary>
    Private _chartSeries As ChartSeries
    ''' <summary>
    ''' Chart type last applied to the clone, so choosing the same type again does not reset options
    ''' or reload preview data.
    ''' </summary>
    Private _lastChartType As ChartType
    ''' <summary>
    ''' When set, titles are edited through the language tag editor links instead of being typed
    ''' directly, as in the development environment.
    ''' </summary>
    Private _isSystemLayout As Boolean


    ''' <summary>
    ''' True while Load fills the controls; chart-level handlers skip writing to the clone during
    ''' that time.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' True while ShowSeriesInfo copies a series into the editors; series handlers then leave the
    ''' series alone, and the data binding combo box does not clear its data source.
    ''' </summary>
    Private _loadingSeriesInfo As Boolean
    ''' <summary>
    ''' Set around code that edits SeriesList itself, so its selection handler does not reload
    ''' _chartSeries in the middle of the change.
    ''' </summary>
    Private _ignoreSeriesListSelectionChange As Boolean
    ''' <summary>
    ''' Set while the series type list is refilled for a new chart type, so the refill does not
    ''' overwrite the series' own type.
    ''' </summary>
    Private _ignoreSeriesTypeSelectionChange As Boolean
    ''' <summary>
    ''' Set only by OK after validation passes; Display reads it after the modal loop to decide
    ''' whether to copy the clone back.
    ''' </summary>
    Private _saved As Boolean

    ''' <summary>
    ''' Created only in tab mode and Nothing in the designer layout, so every use is guarded by
    ''' IsTabMode.
    ''' </summary>
    Private _tabControl As Janus.Windows.UI.Tab.UITab
    Private _tabSeriesControl As Janus.Windows.UI.Tab.UITab

#End Region

#Region "Startup"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Public Interface"

    ''' <summary>
    ''' Shows the dialog on a clone of chart and returns True only when the user saved; otherwise
    ''' the function ends without a Return and yields False. dataSourceModified is passed on to
    ''' CopyFromClone and is left untouched when the dialog is cancelled.
    ''' </summary>
    Friend Function Display(ByVal owner As Form, ByVal chart As Chart, ByVal isSystemLayout As Boolean, _
    ByRef dataSourceModified As Boolean) As Boolean
        _chart = chart.GetClone(False, True, False)
        _isSystemLayout = isSystemLayout

        _chart.Control.TabStop = False
        ' A chart with no series gets one default series, so FillSeriesList can select index 0 and
        ' the series editors always have a series to show.
        If _chart.SeriesCollection.Count = 0 Then
            Dim empty As New ChartSeries(Instances.Resources.GetText(Lang.NewSeries, "Common"))
            _chart.InitSeries(empty)
            _chart.SeriesCollection.Add(empty)
        End If

        ' ShowDialog blocks until the form closes; a modal form is not disposed on close, hence
        ' the explicit Dispose, while the _chart and _saved fields stay readable afterwards.
        Me.ShowDialog(owner)
        Dispose()

        If _saved Then
            chart.CopyFromClone(_chart, dataSourceModified)
            Return True
        End If
    End Function

#End Region

#Region "UI Initialization"

    ''' <summary>
    ''' The tooltip goes on the tendency check box; ShowAlways keeps it showing even when the form
    ''' is not the active window.
    ''' </summary>
    Private Sub CreateToolTip()
        Dim DisplayAs3DToolTip As ToolTip = New ToolTip
        DisplayAs3DToolTip.ShowAlways = True
        DisplayAs3DToolTip.SetToolTip(Me.TendencyCheckBox, Instances.Resources.GetText(Lang.TendencyInfo, "Common"))
    End Sub

    ''' <summary>
    ''' Free query mode is listed only in the pro edition; SelectDataBindingMode may still add it
    ''' later for a series already bound to a free query. Sorted orders the items by their display
    ''' text.
    ''' </summary>
    Private Sub FillDataSourceMode()
        Me.DataBindingComboBox.Items.Clear()
        Me.DataBindingComboBox.Sorted = True
        AddDataSourceMode(Instances.Resources.GetText(Lang.DataObject, "Common"), DataBindingMode.DataObjectMode)
        If Instances.Application.LicensingHelper.DashboardEdition = RalleRix.DashboardEditionEnum.ddePro Then
            AddDataSourceMode(Instances.Resources.GetText(Lang.FreeQuery, "Common"), DataBindingMode.FreeQueryMode)
        End If
    End Sub

    ''' <summary>
    ''' Each item keeps its chart type in Tag and an icon index into the list's images, and
    ''' AddChartTypeItem preselects the clone's current type. Width -2 sizes the column to fit, and
    ''' Sort orders items by text, so the call order here does not set the display order.
    ''' </summary>
    Private Sub FillChartTypeList()
        ChartTypeList.Items.Clear()
        AddChartTypeItem(Instances.Resources.GetText(Lang.Pie, "Common"), ChartType.Pie, 2)
        AddChartTypeItem(Instances.Resources.GetText(Lang.Donut, "Common"), ChartType.Donut, 3)
        AddChartTypeItem(Instances.Resources.GetText(Lang.HistogramVertical, "Common"), ChartType.HistogramVertical, 0)
        AddChartTypeItem(Instances.Resources.GetText(Lang.HistogramHorizontal, "Common"), ChartType.HistogramHorizontal, 1)
        AddChartTypeItem(Instances.Resources.GetText(Lang.Gauge, "Common"), ChartType.Gauge, 6)
        AddChartTypeItem(Instances.Resources.GetText(Lang.GaugeVertical, "Common"), ChartType.GaugeVertical, 4)
        AddChartTypeItem(Instances.Resources.GetText(Lang.GaugeHorizontal, "Common"), ChartType.GaugeHorizontal, 5)

        ChartTypeList.Columns(0).Width = -2
        ChartTypeList.Sort()
    End Sub

    ''' <summary>
    ''' Lists the series types a chart type allows. HistogramVertical and GaugeVertical get column,
    ''' cylinder, line, marker and spline; the two horizontal types get only column and cylinder;
    ''' Pie, Donut and Gauge get none, which leaves the list empty and disabled.
    ''' </summary>
    Private Sub FillSeriesTypeList(ByVal forChartType As ChartType)
        SeriesTypeList.Items.Clear()

        Select Case forChartType
            Case ChartType.HistogramVertical, ChartType.HistogramHorizontal, ChartType.GaugeVertical, ChartType.GaugeHorizontal
                AddSeriesTypeItem(Instances.Resources.GetText(Lang.Column, "Common"), SeriesType.Column, 0)
                AddSeriesTypeItem(Instances.Resources.GetText(Lang.Cylinder, "Common"), SeriesType.Cylinder, 7)
                Select Case forChartType
                    Case ChartType.HistogramVertical, ChartType.GaugeVertical
                        'Line
                        AddSeriesTypeItem(Instances.Resources.GetText(Lang.Line, "Common"), SeriesType.Line, 8)
                        'Marker
                        AddSeriesTypeItem(Instances.Resources.GetText(Lang.Marker, "Common"), SeriesType.Marker, 9)
                        'Spline Line
                        AddSeriesTypeItem(Instances.Resources.GetText(Lang.Spline, "Common"), SeriesType.Spline, 10)
                End Select

        End Select
        SeriesTypeList.Enabled = SeriesTypeList.Items.Count > 0
        SeriesTypeList.Columns(0).Width = -2
        SeriesTypeList.Sort()
    End Sub

    ''' <summary>
    ''' Adds one wrapper per series, holding the series and showing its parsed title. Selecting
    ''' index 0 fires SeriesList_SelectedIndexChanged, which loads that series unless
    ''' _ignoreSeriesListSelectionChange is set; this relies on the collection holding at least one
    ''' series.
    ''' </summary>
    Private Sub FillSeriesList()
        SeriesList.Items.Clear()
        SeriesList.Sorted = False
        For Each chartSerie As ChartSeries In _chart.SeriesCollection
            SeriesList.Items.Add(New Tordezo.Common.ToStringWrapper(chartSerie, chartSerie.ParsedTitle))
        Next
        SeriesList.SelectedIndex = 0
        UpdateSeriesButtons()
    End Sub

#End Region

#Region "UI Utilities"

    ''' <summary>
    ''' The item whose type matches the clone's type is preselected; setting the local to Nothing
    ''' only drops the reference.
    ''' </summary>
    Private Sub AddChartTypeItem(ByVal desc As String, ByVal itemChartType As ChartType, ByVal iconIndex As Integer)
        Dim chartTypeItem As ListViewItem = ChartTypeList.Items.Add(desc, iconIndex)
        chartTypeItem.Tag = itemChartType
        If itemChartType = _chart.ChartType Then chartTypeItem.Selected = True
        chartTypeItem = Nothing
    End Sub

    ''' <summary>
    ''' Tag holds the series type, which SelectSeriesType later compares as an Integer.
    ''' </summary>
    Private Sub AddSeriesTypeItem(ByVal desc As String, ByVal itemSeriesType As SeriesType, ByVal iconIndex As Integer)
        Dim serieTypeItem As ListViewItem = SeriesTypeList.Items.Add(desc, iconIndex)
        serieTypeItem.Tag = itemSeriesType
        serieTypeItem = Nothing
    End Sub

    Private Sub AddDataSourceMode(ByVal desc As String, ByVal mode As DataBindingMode)
        ' The wrapper holds the mode and displays desc; GetSelectedDataBindingMode and
        ' SelectDataBindingMode unwrap it again.
        DataBindingComboBox.Items.Add(New Tordezo.Common.ToStringWrapper(mode, desc))
    End Sub

    ''' <summary>
    ''' Delete is enabled only with two or more series, so this dialog cannot leave the chart
    ''' without a series.
    ''' </summary>
    Private Sub UpdateSeriesButtons()
        DeleteSeriesLinkLabel.Enabled = (SeriesList.Items.Count > 1)
    End Sub

    ''' <summary>
    ''' Copies chart-level settings into the controls. In the development environment or a system
    ''' layout the title box shows the text resolved by GetLangFromXML and the link label opens the
    ''' tag editor; otherwise the raw title is shown and typed directly.
    ''' </summary>
    Private Sub ShowChartInfo()
        TitleLabel.Visible = Not (Instances.Application.AppObject.IsDevEnv Or _isSystemLayout)
        TitleLinkLabel.Visible = Not TitleLabel.Visible
        If Instances.Application.AppObject.IsDevEnv Or _isSystemLayout Then
            SeriesTitleLabel.Visible = False
            SeriesTitleLinkLabel.Visible = True
        Else
            SeriesTitleLabel.Visible = True
            SeriesTitleLinkLabel.Visible = False

        End If


        If TitleLabel.Visible Then
            TitleTextBox.Text = _chart.Title
        Else
            TitleTextBox.Text = Instances.Application.Languages.GetLangFromXML(_chart.Title, Nothing)
        End If

        DisplayAs3DCheckbox.Checked = _chart.DisplayAs3D
        ShadingeffectCheckbox.Checked = _chart.ShadingEffect
        LegendCheckBox.Checked = _chart.ShowLegend

        AutoYCheckBox.Checked = _chart.AutoY

        ColorPictureBox.Cursor = Cursors.Hand

        ' The interval is stored in milliseconds but edited in minutes: 300000 / 1000 / 60 = 5.
        AutoRefreshIntervalUpDown.Value = CType(_chart.AutoRefreshInterval / 1000 / 60, Decimal)
        TagTextBox.Text = _chart.Tag

        ' The legend value box is loaded only when the legend is on; otherwise it keeps its
        ' current state.
        If _chart.ShowLegend Then ShowLegendValueCheckBox.Checked = _chart.ShowLegendValue

        ' Recording the type here lets ChartTypeList_SelectedIndexChanged tell a real change from
        ' a reselection later.
        _lastChartType = _chart.ChartType

    End Sub


    ''' <summary>
    ''' Copies _chartSeries into the series editors with _loadingSeriesInfo set, so their change
    ''' handlers do not write the values back; requires _chartSeries to be set.
    ''' </summary>
    Private Sub ShowSeriesInfo()
        _loadingSeriesInfo = True

        If SeriesTitleLabel.Visible Then
            SeriesTitleTextBox.Text = _chartSeries.Title
        Else
            SeriesTitleTextBox.Text = Instances.Application.Languages.GetLangFromXML(_chartSeries.Title, Nothing)
        End If

        AllowDrillDownCheckBox.Checked = _chartSeries.AllowDrilldown

        ShowValueCheckbox.Checked = _chartSeries.ShowValue
        ' The marker box is checked only for line and spline series, even when another series type
        ' has ShowMarker set.
        ShowMarkerCheckBox.Checked = _chartSeries.ShowMarker And (_chartSeries.SeriesType = SeriesType.Line Or _chartSeries.SeriesType = SeriesType.Spline)

        ' The shown value passes through ChartUtils.GetSeriesTransparencyModifier for the chart
        ' type; the up-down handler stores its value back as it stands.
        TransparencyLevelUpDown.Value = ChartUtils.GetSeriesTransparencyModifier(_chartSeries.TransparencyLevel, _chart.ChartType)

        TendencyCheckBox.Checked = _chartSeries.UseTendency
        ColorPictureBox.BackColor = _chartSeries.Color

        ' Both calls run inside the loading flag, so selecting the combo box item there does not
        ' clear the series' data source.
        SelectSeriesType(_chartSeries.SeriesType, _chart.ChartType)
        ShowDataBindingInfo()

        _loadingSeriesInfo = False
    End Sub


    ''' <summary>
    ''' Shows a summary of the series' data source in red when ValidateDataSource rejects it for the
    ''' current chart type, including when none is set. The combo box follows the series' mode; a
    ''' series with no binding shows data object mode and an empty box.
    ''' </summary>
    Private Sub ShowDataBindingInfo()

        DataSourceTextBox.BackColor = System.Drawing.SystemColors.Control

        If (ValidateDataSource(_chartSeries.DataSource)) Then
            DataSourceTextBox.ForeColor = Drawing.SystemColors.WindowText
        Else
            DataSourceTextBox.ForeColor = Drawing.Color.Red
        End If

        Select Case _chartSeries.DataSourceMode
            Case DataBindingMode.DataObjectMode
                SelectDataBindingMode(DataBindingMode.DataObjectMode)
                DataSourceTextBox.Text = ChartUtils.GetDataSourceInfo(CType(_chartSeries.DataSource, DataObjectInfo), IndicatorType.Chart, _chart.ChartType)

            Case DataBindingMode.FreeQueryMode
                SelectDataBindingMode(DataBindingMode.FreeQueryMode)
                DataSourceTextBox.Text = CType(_chartSeries.DataSource, FreeQueryInfo).Query

            Case DataBindingMode.None
                SelectDataBindingMode(DataBindingMode.DataObjectMode)
                DataSourceTextBox.Text = ""

        End Select

    End Sub


    ''' <summary>
    ''' Selects the combo item that wraps mode, counting items in list order, which is the sorted
    ''' display order. If free query mode is not listed, it is added and the method calls itself
    ''' once, now finding it; a missing data object mode leaves the selection unchanged.
    ''' </summary>
    Private Sub SelectDataBindingMode(ByVal mode As DataBindingMode)
        Dim index As Integer

        For Each wrapper As Tordezo.Common.ToStringWrapper In DataBindingComboBox.Items
            If CType(wrapper.WrappedObject, DataBindingMode) = mode Then
                DataBindingComboBox.SelectedIndex = index
                Return
            End If
            index += 1
        Next

        If mode = DataBindingMode.FreeQueryMode Then       ' To handle free query demo mode
            AddDataSourceMode(Instances.Resources.GetText(Lang.FreeQuery, "Common"), DataBindingMode.FreeQueryMode)
            SelectDataBindingMode(DataBindingMode.FreeQueryMode)
        End If
    End Sub

    ''' <summary>
    ''' Maps the series type through ChartUtils.GetSeriesTypeModifier for the chart type, then
    ''' selects each item whose Tag matches as an Integer; if none matches, nothing is selected.
    ''' </summary>
    Private Sub SelectSeriesType(ByVal targetSeriesType As SeriesType, ByVal targetChartType As ChartType)
        targetSeriesType = ChartUtils.GetSeriesTypeModifier(targetSeriesType, targetChartType)

        For Each item As ListViewItem In SeriesTypeList.Items
            If CType(item.Tag, Integer) = CType(targetSeriesType, Integer) Then
                item.Selected = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' A series with no data source counts as invalid; otherwise the source decides whether it
    ''' suits the clone's current chart type.
    ''' </summary>
    Private Function ValidateDataSource(ByVal dataSource As IDataSource) As Boolean
        If dataSource Is Nothing Then
            Return False
        Else
            Return dataSource.IsValidDataSourceChart(_chart.ChartType)
        End If
    End Function

    ''' <summary>
    ''' Pie and donut charts hide the series color swatch and its label; every other type shows
    ''' them.
    ''' </summary>
    Private Sub SetColorControlsVisibility()
        Dim showColor As Boolean
        Select Case GetSelectedChartType()
            Case ChartType.Pie, ChartType.Donut
                showColor = False
            Case Else
                showColor = True
        End Select

        ColorPictureBox.Visible = showColor
        ColorLabel.Visible = showColor
    End Sub

    Private Function GetSelectedChartType() As ChartType
        ' With no selected item, the type currently applied to the chart is returned.
        If ChartTypeList.SelectedItems.Count = 0 Then Return _chart.ChartType
        Return CType(ChartTypeList.SelectedItems(0).Tag, ChartType)
    End Function

    Private Function GetSelectedSeries() As ChartSeries
        ' Requires a selected item; the wrapper's object is cast back to the series it was built
        ' from.
        Return CType(CType(SeriesList.SelectedItem, Tordezo.Common.ToStringWrapper).WrappedObject, ChartSeries)
    End Function

    Private Function GetSelectedDataBindingMode() As DataBindingMode
        ' Unwraps the selected combo item as an Integer, then as a mode; requires a selected item.
        Return CType(CType(CType(DataBindingComboBox.SelectedItem, Tordezo.Common.ToStringWrapper).WrappedObject, Integer), DataBindingMode)
    End Function

    Private Function GetSelectedSeriesType() As SeriesType
        ' Reads the first selected item; callers check SelectedItems.Count before calling.
        Return CType(SeriesTypeList.SelectedItems(0).Tag, SeriesType)
    End Function

    ''' <summary>
    ''' ApplySettings pushes the clone's settings to its control; refreshData also reloads preview
    ''' data, which callers request when series are added, removed or moved or the chart style
    ''' changes, while plain option changes only redraw.
    ''' </summary>
    Private Sub RefreshPreviewChart(Optional ByVal refreshData As Boolean = False)
        _chart.ApplySettings(False)
        If refreshData Then _chart.ShowPreviewData()
        _chart.RefreshChart()
    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' Checks the chart title, then each series in collection order, stopping at the first missing
    ''' title or invalid data source. It moves the user to the control at fault, switching tabs in
    ''' tab mode, and shows a message before returning False.
    ''' </summary>
    Private Function ValidateInfo() As Boolean
        If _chart.Title = "" Then
            If IsTabMode() Then _tabControl.TabPages(TAB_CHART_TYPE).Selected = True
            TitleTextBox.Focus()
            MessageBox.Show(Instances.Resources.GetText(Lang.TitleRequiredForTheChart, "Common"), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            For Each series As ChartSeries In _chart.SeriesCollection
                If series.Title = "" Then
                    ' SelectSeries changes the SeriesList selection, whose handler loads that
                    ' series into the editors, so focus lands on its title.
                    If SelectSeries(series) Then
                        If IsTabMode() Then Me._tabSeriesControl.TabPages(TAB_SERIES_INFO).Selected = True
                        SeriesTitleTextBox.Focus()
                    End If
                    MessageBox.Show(Instances.Resources.GetText(Lang.TitleRequiredForAllSeries, "Common"), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                ElseIf Not ValidateDataSource(series.DataSource) Then
                    If SelectSeries(series) Then
                        If IsTabMode() Then Me._tabSeriesControl.TabPages(TAB_SERIES_DATA_SOURCE).Selected = True
                        MessageBox.Show(String.Format(Instances.Resources.GetText(Lang.InvalidDataSourceForSeriesX, "Common"), series.ParsedTitle), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' With the failing series selected, ShowDataBinding opens the binding
                        ' editor for it straight away.
                        ShowDataBinding()
                    Else
                        MessageBox.Show(String.Format(Instances.Resources.GetText(Lang.InvalidDataSourceForSeriesX, "Common"), series.ParsedTitle), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    ''' <summary>
    ''' Selects the entry holding this exact series object, compared by reference, and switches to
    ''' the series tab in tab mode. Returns True when found; otherwise the loop ends and the default
    ''' False is returned.
    ''' </summary>
    Private Function SelectSeries(ByVal targetSeries As ChartSeries) As Boolean
        Dim index As Integer
        For Each wrapper As Tordezo.Common.ToStringWrapper In SeriesList.Items
            If CType(wrapper.WrappedObject, ChartSeries) Is targetSeries Then
                If IsTabMode() Then _tabControl.TabPages(TAB_SERIES).Selected = True
                SeriesList.SelectedIndex = index
                Return True
            End If
            index += 1
        Next
    End Function

#End Region

#Region "Save"

    ''' <summary>
    ''' Only validates; the clone already holds every edit and Display copies it back. A failed
    ''' check returns the default False.
    ''' </summary>
    Private Function Save() As Boolean
        If ValidateInfo() Then
            Return True
        End If
    End Function

#End Region

#Region "Data Source Binding"

    ''' <summary>
    ''' Asks the security layer for the create-free-queries permission; the result is kept in Static
    ''' locals, which in an instance method live once per form instance.
    ''' </summary>
    Private Function HasFreeQueryAccess() As Boolean
        Static freeQueryAccessChecked As Boolean
        Static hasAccess As Boolean
        If Not freeQueryAccessChecked Then
            hasAccess = Instances.Application.Security.CheckSystemAccess(Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_FREE_QUERIESGUID, "")
        End If
        Return hasAccess
    End Function

    ''' <summary>
    ''' Opens the editor for the mode chosen in the combo box, which may differ from the series'
    ''' current mode. The existing source object is reused only when the series is already in that
    ''' mode, otherwise a blank one is started. On OK the object becomes the series' data source and
    ''' the summary is refreshed.
    ''' </summary>
    Private Sub ShowDataBinding()
        If Not ValidateDataSource(_chartSeries.DataSource) Then

        End If

        Select Case GetSelectedDataBindingMode()
            Case DataBindingMode.DataObjectMode
                Dim objectInfo As DataObjectInfo

                If _chartSeries.DataSourceMode = DataBindingMode.DataObjectMode Then
                    objectInfo = CType(_chartSeries.DataSource, DataObjectInfo)
                Else
                    objectInfo = New DataObjectInfo()
                End If

                Dim dataSourceDialog As New DataSource
                If dataSourceDialog.Display(_chart.ChartType, _
                    objectInfo.DataObjectID, _
                    objectInfo.DetailSection, _
                    objectInfo.SummaryType, _
                    objectInfo.MemberX, _
                    objectInfo.MemberY, _
                    objectInfo.Criteria, _
                    objectInfo.FormID, _
                    objectInfo.DateSplitFunction, _
                    objectInfo.FillMissingPeriod) Then
                    _chartSeries.DataSource = objectInfo
                    ShowDataBindingInfo()
                End If

            Case DataBindingMode.FreeQueryMode
                ' Free query editing is limited to the pro edition; other editions only get an
                ' information message.
                If Instances.Application.LicensingHelper.DashboardEdition = RalleRix.DashboardEditionEnum.ddePro Then
                    Dim queryInfo As FreeQueryInfo

                    If _chartSeries.DataSourceMode = DataBindingMode.FreeQueryMode Then
                        queryInfo = CType(_chartSeries.DataSource, FreeQueryInfo)
                    Else
                        queryInfo = New FreeQueryInfo("")
                    End If

                    Dim queryBuilder As New FreeQueryBuilder
                    If queryBuilder.Display(Me, _chart.ChartType, queryInfo) Then
                        _chartSeries.DataSource = queryInfo
                        ShowDataBindingInfo()
                    End If
                Else
                    MessageBox.Show(Instances.Resources.GetText(385, "Common"), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


        End Select
    End Sub

#End Region

#Region "Series Management"

    ''' <summary>
    ''' The new series goes into both the clone and SeriesList; selecting it runs the selection
    ''' handler to make it current, and the preview then reloads data so it includes the new series.
    ''' </summary>
    Private Sub AddSeries()
        _chartSeries = New ChartSeries(Instances.Resources.GetText(Lang.NewSeries, "Common"))
        ' The color is chosen from the count before adding: with two existing series, the third
        ' gets orange.
        _chartSeries.Color = GetNewSeriesColor(_chart.SeriesCollection.Count)
        _chart.SeriesCollection.Add(_chartSeries)
        Dim newIndex As Integer = SeriesList.Items.Add(New Tordezo.Common.ToStringWrapper(_chartSeries, _chartSeries.ParsedTitle))
        SeriesList.SelectedIndex = newIndex

        UpdateSeriesButtons()
        ShowSeriesInfo()
        RefreshPreviewChart(True)
    End Sub

    ''' <summary>
    ''' The first five series get fixed colors by position, from royal blue at 0 to red at 4; from
    ''' the sixth on, the color is random. Random.Next(255) returns 0 to 254 and the first value is
    ''' alpha, so those colors may be partly transparent.
    ''' </summary>
    Private Shared Function GetNewSeriesColor(ByVal seriesCount As Integer) As Color
        Select Case seriesCount
            Case 0
                Return Color.RoyalBlue
            Case 1
                Return Color.Green
            Case 2
                Return Color.Orange
            Case 3
                Return Color.Yellow
            Case 4
                Return Color.Red
            Case Else
                Dim randomGenerator As New Random
                Return Color.FromArgb(randomGenerator.Next(255), randomGenerator.Next(255), randomGenerator.Next(255), randomGenerator.Next(255))
        End Select
    End Function

    ''' <summary>
    ''' Removes the selected series from the clone and the list at the same index, so both must stay
    ''' in the same order. Selection then moves to the item that took the removed slot, or to the
    ''' new last item: deleting index 2 of three leaves a count of 2, so index 1 is selected;
    ''' deleting index 0 of three selects the new index 0.
    ''' </summary>
    Private Sub DeleteSeries()
        Dim selectedIndex As Integer = SeriesList.SelectedIndex
        _chart.SeriesCollection.RemoveAt(selectedIndex)
        ' The flag keeps the removal from reloading the editors while the list is in the middle of
        ' changing; the selection set below then loads the new current series normally.
        _ignoreSeriesListSelectionChange = True
        SeriesList.Items.RemoveAt(selectedIndex)
        _ignoreSeriesListSelectionChange = False
        If selectedIndex = SeriesList.Items.Count Then
            SeriesList.SelectedIndex = selectedIndex - 1
        Else
            SeriesList.SelectedIndex = selectedIndex
        End If
        UpdateSeriesButtons()
        ShowSeriesInfo()
        RefreshPreviewChart(True)
    End Sub

    ''' <summary>
    ''' Moves the selected series one place in the collection and rebuilds the list from it; at
    ''' either end an exclamation sound plays instead. Example: index 2 moved up is removed and
    ''' inserted again at 1, then index 1 is selected.
    ''' </summary>
    Private Sub MoveSeries(ByVal direction As MoveDirection)
        Dim selectedSeries As ChartSeries = GetSelectedSeries()
        Dim selectedIndex As Integer = SeriesList.SelectedIndex
        If selectedSeries IsNot Nothing Then
            If selectedIndex = 0 And direction = MoveDirection.Up Then
                Dim soundUtils As LormeVio.CUtils = New LormeVio.CUtilsClass
                soundUtils.PlaySndExclamation()
            ElseIf selectedIndex = (SeriesList.Items.Count - 1) And direction = MoveDirection.Down Then
                Dim soundUtils As LormeVio.CUtils = New LormeVio.CUtilsClass
                soundUtils.PlaySndExclamation()
            Else
                Dim indexToInsert As Integer
                _chart.SeriesCollection.Remove(selectedSeries)

                If direction = MoveDirection.Up Then
                    indexToInsert = selectedIndex - 1
                Else
                    indexToInsert = selectedIndex + 1
                End If
                ' FillSeriesList selects index 0 on the way; the flag keeps that passing selection
                ' from loading the first series into the editors before the moved one is
                ' reselected.
                _ignoreSeriesListSelectionChange = True
                _chart.SeriesCollection.Insert(selectedSeries, indexToInsert)
                FillSeriesList()
                SeriesList.SelectedIndex = indexToInsert
                _ignoreSeriesListSelectionChange = False
                RefreshPreviewChart(True)
            End If
        End If
    End Sub


#End Region

#Region "Color"

    ''' <summary>
    ''' Opens a full color dialog starting from the current swatch; on OK both the swatch and the
    ''' series color change, and the preview only redraws.
    ''' </summary>
    Private Sub SelectSeriesColor()
        Dim SelectColor As ColorDialog = New ColorDialog
        With SelectColor
            .FullOpen = True
            .ShowHelp = False
            .Color = Me.ColorPictureBox.BackColor
        End With

        If SelectColor.ShowDialog = DialogResult.OK Then
            Me.ColorPictureBox.BackColor = SelectColor.Color
            _chartSeries.Color = SelectColor.Color
            RefreshPreviewChart(False)
        End If
    End Sub

#End Region

#Region "Limits"

    ''' <summary>
    ''' Opens the limits editor on the clone's limits, only when the type selected in the list, or
    ''' the clone's type if none is selected, allows limits.
    ''' </summary>
    Private Sub ShowLimitsEditor()
        If ChartUtils.ChartTypeAllowLimits(GetSelectedChartType) Then
            Dim limitEditor As New ChartLimitsEditor
            limitEditor.Display(_chart.Limits)
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Opens the events editor on the clone's events, only when the selected chart type allows
    ''' events.
    ''' </summary>
    Private Sub ShowEventsEditor()
        If ChartUtils.ChartTypeAllowEvents(GetSelectedChartType) Then
            Dim eventsEditor As New EventsListEditor
            eventsEditor.Display(_chart.Events)
        End If
    End Sub


#Region "Tab Mode UI Initialization"

    ''' <summary>
    ''' Rebuilds the designer layout as tabs: four main pages, with a style and data source sub-tab
    ''' control inside the series page. Designer panels and controls are moved into the pages rather
    ''' than recreated, so their event handlers keep working. Each page gets a header pane 46 pixels
    ''' high docked at the top, so content starts at y 54.
    ''' </summary>
    Private Sub InitTabMode()
        Me.Size = New Drawing.Size(500, 420)

        'Main tab
        _tabControl = New Janus.Windows.UI.Tab.UITab
        With _tabControl
            .Location = New Drawing.Point(4, 4)
            .Size = New Drawing.Size(Me.Width - 12, Me.Height - 44 - Me.OKButton.Height)
            .Visible = True

        End With
        Me.Controls.Add(_tabControl)
        With Me._tabControl.TabPages
            .Add(New Janus.Windows.UI.Tab.UITabPage(Instances.Resources.GetText(Lang.[Style], "Common")))
            .Add(New Janus.Windows.UI.Tab.UITabPage(Instances.Resources.GetText(Lang.Series, "Common")))
            .Add(New Janus.Windows.UI.Tab.UITabPage(Instances.Resources.GetText(Lang.Advanced, "Common")))
            .Add(New Janus.Windows.UI.Tab.UITabPage(Instances.Resources.GetText(Lang.Preview, "Common")))
        End With


        '--- General ---
        Me.StyleGroupBox.Visible = False
        ChartTypePanel.Parent = _tabControl.TabPages(0)
        ChartTypePanel.Location = New Drawing.Point(8, 54)
        _tabControl.TabPages(0).Controls.Add(CreateHeaderPane(Instances.Resources.GetText(Lang.TabStyleHelp, "Common")))

        '--- Series ---
        Me.SeriesGroupBox.Visible = False
        SeriesListPanel.Parent = _tabControl.TabPages(1)
        SeriesListPanel.Location = New Drawing.Point(8, 54)
        ' The series panel and its list grow by 56 pixels, and the links under the list move down
        ' by the same amount so they stay below it.
        SeriesListPanel.Height = SeriesListPanel.Height + 56
        SeriesInfoPanel.Width = SeriesInfoPanel.Width + 56
        SeriesList.Height = SeriesList.Height + 56
        AddSeriesLinkLabel.Top = AddSeriesLinkLabel.Top + 56
        DeleteSeriesLinkLabel.Top = DeleteSeriesLinkLabel.Top + 56
        SeriesUpLink.Top = SeriesUpLink.Top + 56
        SeriesDownLink.Top = SeriesDownLink.Top + 56
        ShowMarkerCheckBox.Width += 150
        ShowMarkerCheckBox.Text = Instances.Resources.GetText(Lang.ShowMarkersDescLong, "Common")
        _tabControl.TabPages(TAB_SERIES).Controls.Add(CreateHeaderPane(Instances.Resources.GetText(Lang.TabSeriesHelp, "Common")))

        'Sub-tab for SERIES
        _tabSeriesControl = New Janus.Windows.UI.Tab.UITab()
        With _tabSeriesControl
            .BackColor = Color.Transparent
            .Location = New Point(SeriesListPanel.Width + 12, SeriesListPanel.Top)
            ' The sub-tab control fills the space to the right of the series panel and below its
            ' top edge.
            .Size = New Drawing.Size(_tabControl.Width - SeriesListPanel.Width - 20, _tabControl.Height - SeriesListPanel.Top - 32)
            .Visible = True
            .TabIndex = DeleteSeriesLinkLabel.TabIndex
        End With
        _tabControl.TabPages(TAB_SERIES).Controls.Add(_tabSeriesControl)
        With Me._tabSeriesControl.TabPages
            .Add(New Janus.Windows.UI.Tab.UITabPage(Instances.Resources.GetText(Lang.[Style], "Common")))
            .Add(New Janus.Windows.UI.Tab.UITabPage(Instances.Resources.GetText(Lang.DataSource, "Common")))
        End With

        SeriesInfoPanel.Parent = Me._tabSeriesControl.TabPages(TAB_SERIES_INFO)
        SeriesInfoPanel.Location = New Point(8, 20)

        DataSourcePanel.Parent = Me._tabSeriesControl.TabPages(TAB_SERIES_DATA_SOURCE)
        DataSourcePanel.Location = New Point(8, 20)


        '--- Advanced ---
        AutoYCheckBox.Parent = _tabControl.TabPages(TAB_ADVANDED)
        AutoRefreshInerval.Parent = _tabControl.TabPages(TAB_ADVANDED)
        AutoRefreshIntervalUpDown.Parent = _tabControl.TabPages(TAB_ADVANDED)
        LimitsLink.Parent = _tabControl.TabPages(TAB_ADVANDED)
        EventsLink.Parent = _tabControl.TabPages(TAB_ADVANDED)
        AutoYCheckBox.Location = New Point(8, 54)
        AutoYCheckBox.AutoSize = True
        AutoYCheckBox.BackColor = Color.Transparent
        ' Advanced controls are stacked, each placed from the bottom of the one above plus a gap,
        ' so they stay aligned if a control's height changes.
        AutoRefreshInerval.Location = New Point(8, AutoYCheckBox.Top + AutoYCheckBox.Height + 8)
        AutoRefreshIntervalUpDown.Location = New System.Drawing.Point(8, AutoRefreshInerval.Top + AutoRefreshInerval.Height + 4)
        LimitsLink.Location = New System.Drawing.Point(8, AutoRefreshIntervalUpDown.Top + AutoRefreshIntervalUpDown.Height + 8)
        EventsLink.Location = New System.Drawing.Point(8, LimitsLink.Top + LimitsLink.Height + 8)
        _tabControl.TabPages(TAB_ADVANDED).Controls.Add(CreateHeaderPane(Instances.Resources.GetText(Lang.TabAdvancedHelp, "Common")))


        ' When limits or actions are unavailable, a link and an explanatory label go under the
        ' events link; clicking the link calls ShowProFeaturesPublicity.
        If Not IsLimitsAvailable() Or Not IsActionsAvailable() Then
            Dim proLink As LinkLabel = CreateLink(Instances.Resources.GetText(383, "Common"), New Point(8, EventsLink.Top + EventsLink.Height + 8), New Size(460, 16))
            _tabControl.TabPages(TAB_ADVANDED).Controls.Add(proLink)
            _tabControl.TabPages(TAB_ADVANDED).Controls.Add(CreateLabel(Instances.Resources.GetText(384, "Common"), New Point(8, proLink.Top + proLink.Height + 2), New Size(460, 36)))
            AddHandler proLink.Click, AddressOf OnProLinkClick
        End If

        '--- Shared ---
        If CBool(Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardShowChartTag)) Then
            TagLabel.Parent = _tabControl.TabPages(TAB_ADVANDED)
            TagTextBox.Parent = _tabControl.TabPages(TAB_ADVANDED)
            TagLabel.Location = New Point(8, 154)
            TagTextBox.Location = New Point(8, TagLabel.Top + TagLabel.Height)
            TagLabel.Visible = True
            TagTextBox.Visible = True
        End If

        '--- Preview ---
        PreviewPictureBox.Parent = _tabControl.TabPages(TAB_PREVIEW)
        PreviewPictureBox.Visible = True
        PreviewPictureBox.BringToFront()
        PreviewPictureBox.Location = New Point(4, 4)
        PreviewPictureBox.Size = New Drawing.Size(_tabControl.Width - 12, _tabControl.Height - 32)


    End Sub

    ''' <summary>
    ''' Builds a top-docked header with a gradient and an etched bottom border, holding a fixed-size
    ''' help label; TabStop keeps it out of keyboard navigation.
    ''' </summary>
    Private Shared Function CreateHeaderPane(ByVal headerText As String) As Pane
        Dim headerPane As New Pane
        With headerPane
            .Dock = DockStyle.Top
            .Text = String.Empty
            .Image = Nothing
            .Visible = True
            .Size = New Size(120, 46)
            .BorderSide = Border3DSide.Bottom
            .FromColor = Color.LightGray
            .ToColor = Color.WhiteSmoke
            .UseCustomColors = True
            .UseBorderStyle = True
            .BorderStyle = Border3DStyle.Etched
            .TabStop = False
        End With
        headerPane.Controls.Add(CreateLabel(headerText, New Point(8, 8), New Size(460, 36)))
        Return headerPane
    End Function

    Private Shared Function CreateLabel(ByVal labelText As String, ByVal labelLocation As Point, ByVal labelSize As Size) As Label
        Dim newLabel As New Label
        With newLabel
            .Text = labelText
            .BackColor = Color.Transparent
            .Location = labelLocation
            .AutoSize = False
            .Size = labelSize
        End With
        Return newLabel
    End Function

    Private Shared Function CreateLink(ByVal linkText As String, ByVal linkLocation As Point, ByVal linkSize As Size) As LinkLabel
        Dim newLink As New LinkLabel
        With newLink
            .Text = linkText
            .BackColor = Color.Transparent
            .Location = linkLocation
            .AutoSize = False
            .Size = linkSize
        End With
        Return newLink
    End Function

#End Region

#Region "Registry"

    ''' <summary>
    ''' Window settings are saved under a different key per layout, since tab mode sets its own form
    ''' size.
    ''' </summary>
    Private Shared Function GetRegistryLocationKey() As String
        If IsTabMode() Then
            Return "Dashboard\Chart Properties Tab Mode"
        Else
            Return "Dashboard\Chart Properties"
        End If
    End Function

    Private Shared Function IsTabMode() As Boolean
        ' The layout mode is read from application settings on every call, not cached.
        Return CBool(Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardTabMode))
    End Function

#End Region

#Region "UI"

    Private Sub OnProLinkClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowProFeaturesPublicity()
    End Sub

    ''' <summary>
    ''' The marker option is available only for line and spline series drawn in 2D. After user
    ''' changes, the box follows availability, checked when it becomes available and cleared when
    ''' not; while a series is loading, only Enabled changes and the loaded value stays.
    ''' </summary>
    Private Sub SetShowMarkerCheckBoxState()
        Dim enable As Boolean

        If SeriesTypeList.SelectedItems.Count > 0 Then
            Select Case GetSelectedSeriesType()
                Case SeriesType.Line, SeriesType.Spline
                    enable = Not DisplayAs3DCheckbox.Checked
            End Select
        End If

        If enable Then
            ShowMarkerCheckBox.Enabled = True
            If Not _loadingSeriesInfo Then ShowMarkerCheckBox.Checked = True
        Else
            ShowMarkerCheckBox.Enabled = False
            If Not _loadingSeriesInfo Then ShowMarkerCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Updates the wrapper's text, then assigns the item to its own slot so the list redraws it
    ''' with the new title; the flag guards against any selection event raised by the replacement.
    ''' </summary>
    Private Sub RefreshSeriesTitle()
        CType(SeriesList.SelectedItem, Tordezo.Common.ToStringWrapper).Text = _chartSeries.ParsedTitle
        _ignoreSeriesListSelectionChange = True
        Dim selectedIndex As Integer = SeriesList.SelectedIndex
        SeriesList.Items(selectedIndex) = SeriesList.Items(selectedIndex)
        _ignoreSeriesListSelectionChange = False
        RefreshPreviewChart()
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' The Static flag limits this to the first activation: in tab mode the title box gets focus
    ''' once.
    ''' </summary>
    Private Sub ChartProperties_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        Static firstActivation As Boolean
        If Not firstActivation Then
            If IsTabMode() Then TitleTextBox.Focus()
            firstActivation = True
        End If
    End Sub


    ''' <summary>
    ''' Order matters: window settings and layout first, then the lists are filled with _loading set
    ''' so their handlers leave the clone alone, and only then is the clone attached to the preview
    ''' box and given preview data.
    ''' </summary>
    Private Sub ChartProperties_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Instances.Application.Utils.InitializeForm(Me, "Common")
        Instances.Application.Utils.RestoreWindowSettings(Me, GetRegistryLocationKey())

        If IsTabMode() Then
            InitTabMode()
        Else
            ' In the designer layout, the preview box is shortened to make room for the tag box
            ' placed 4 pixels below it at the same width.
            If CBool(Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardShowChartTag)) Then
                PreviewPictureBox.Height = PreviewPictureBox.Height - TagTextBox.Height - 4
                TagTextBox.Location = New Point(PreviewPictureBox.Left, PreviewPictureBox.Top + PreviewPictureBox.Height + 4)
                TagTextBox.Width = PreviewPictureBox.Width
                TagTextBox.Visible = True
                Dim tagToolTip As ToolTip = New ToolTip
                tagToolTip.ShowAlways = True
                tagToolTip.SetToolTip(Me.TagTextBox, "Tag")
            End If

            AutoYCheckBox.Text = "Auto Y"
        End If

        LimitsLink.Visible = IsLimitsAvailable()
        EventsLink.Visible = IsActionsAvailable()
        _loading = True
        CreateToolTip()
        FillDataSourceMode()
        FillChartTypeList()
        FillSeriesList()
        ShowChartInfo()
        _loading = False
        _chart.Attach(PreviewPictureBox)
        ' Attaching gives the chart control a parent inside the preview box; docking that parent
        ' makes the chart fill the box.
        _chart.Control.Parent.Dock = DockStyle.Fill
        _chart.ShowPreviewData()
    End Sub

    Private Sub ChartProperties_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        Instances.Application.Utils.SaveWindowSettings(Me, GetRegistryLocationKey())
    End Sub

    Private Sub ChartProperties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Function key shortcuts, each checking the same condition as its control: F2 edits the
        ' binding, F3 picks the color, F6 focuses the series list, F7 and F8 open the limits and
        ' events editors.
        Select Case e.KeyCode
            Case Keys.F2
                If DataSourceLink.Enabled Then ShowDataBinding()
            Case Keys.F3
                If ColorPictureBox.Visible Then SelectSeriesColor()
            Case Keys.F6
                If SeriesLabel.Visible Then SeriesList.Focus()
            Case Keys.F7
                ShowLimitsEditor()
            Case Keys.F8
                ShowEventsEditor()
        End Select
    End Sub

    ''' <summary>
    ''' _saved is set only when validation passes; closing any other way leaves it False, and
    ''' Display discards the clone.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        If Save() Then
            _saved = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every chart type selection change, including the preselection during Load. It
    ''' enables the options the type supports and refills the series types; only outside loading and
    ''' only for a real type change does it write the type to the clone, clear unsupported options,
    ''' reload the series editors and refresh the preview.
    ''' </summary>
    Private Sub ChartTypeList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChartTypeList.SelectedIndexChanged
        If ChartTypeList.SelectedItems.Count > 0 Then
            Dim legendEnabled As Boolean
            Dim autoYEnabled As Boolean
            Dim selectedChartType As ChartType
            selectedChartType = GetSelectedChartType()

            If selectedChartType = ChartType.Gauge Then
                Me.DisplayAs3DCheckbox.Enabled = False
                Me.TransparencyLevelUpDown.Enabled = False
                Me.TendencyCheckBox.Enabled = True


            Else
                Me.DisplayAs3DCheckbox.Enabled = True
                Me.TransparencyLevelUpDown.Enabled = True
                Me.TendencyCheckBox.Enabled = False


            End If

            Select Case selectedChartType
                ' Example: choosing Pie disables legend and auto Y, and when the type really
                ' changed both boxes are unchecked further down.
                Case ChartType.Pie, ChartType.Donut, ChartType.Gauge 'pie
                    legendEnabled = False
                    autoYEnabled = False

                Case ChartType.HistogramHorizontal, ChartType.GaugeVertical, ChartType.GaugeHorizontal 'bar
                    legendEnabled = True
                    autoYEnabled = False

                Case Else
                    legendEnabled = True
                    autoYEnabled = True
            End Select
            LegendCheckBox.Enabled = legendEnabled
            AutoYCheckBox.Enabled = autoYEnabled

            LimitsLink.Enabled = ChartUtils.ChartTypeAllowLimits(selectedChartType)
            EventsLink.Enabled = ChartUtils.ChartTypeAllowEvents(selectedChartType)

            SetColorControlsVisibility()

            ' Refilling and reselecting would otherwise fire SeriesTypeList_SelectedIndexChanged
            ' and write a type, possibly mapped for the new chart type, into the series.
            _ignoreSeriesTypeSelectionChange = True
            FillSeriesTypeList(selectedChartType)
            If _chartSeries IsNot Nothing Then
                SelectSeriesType(_chartSeries.SeriesType, selectedChartType)
            End If
            _ignoreSeriesTypeSelectionChange = False
            SetShowMarkerCheckBoxState()

            If Not _loading Then
                If _lastChartType <> selectedChartType Then
                    _chart.ChartType = selectedChartType

                    ' Gauge-style charts get 3D and shading cleared; unchecking runs those boxes'
                    ' handlers, which update the clone.
                    If ChartUtils.IsGaugeChartStyle(selectedChartType) Then
                        DisplayAs3DCheckbox.Checked = False
                        ShadingeffectCheckbox.Checked = False
                    End If

                    If selectedChartType <> ChartType.Gauge Then
                        TendencyCheckBox.Checked = False

                    End If
                    If Not legendEnabled Then LegendCheckBox.Checked = False
                    If Not autoYEnabled Then AutoYCheckBox.Checked = False
                    ShowSeriesInfo()

                    ' Preview data is reloaded only when ChartUtils.IsSameChartStyle says the new
                    ' and previous types differ in style; otherwise the preview just redraws.
                    RefreshPreviewChart(Not ChartUtils.IsSameChartStyle(selectedChartType, _lastChartType))
                    _lastChartType = selectedChartType
                End If
            End If
        End If


    End Sub

    Private Sub SeriesList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SeriesList.KeyDown
        ' Insert and Delete mirror the add and delete links and respect their Enabled state.
        Select Case e.KeyCode
            Case Keys.Insert
                If AddSeriesLinkLabel.Enabled Then AddSeries()

            Case Keys.Delete
                If DeleteSeriesLinkLabel.Enabled Then DeleteSeries()
        End Select
    End Sub

    Private Sub ColorPictureBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ColorPictureBox.Click
        SelectSeriesColor()
    End Sub

    ''' <summary>
    ''' The box may show a resolved language text, so the title is replaced only when the typed text
    ''' differs from that resolution; showing a multi-language title therefore leaves it intact. The
    ''' preview redraws either way.
    ''' </summary>
    Private Sub TitleTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TitleTextBox.TextChanged
        If Not _loading Then
            If String.Compare(Instances.Application.Languages.GetLangFromXML(_chart.Title, Nothing), TitleTextBox.Text) <> 0 Then _chart.Title = TitleTextBox.Text
            RefreshPreviewChart()
        End If
    End Sub

    Private Sub TagTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TagTextBox.TextChanged
        If Not _loading Then _chart.Tag = TagTextBox.Text
    End Sub

    Private Sub DisplayAs3DCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayAs3DCheckbox.CheckedChanged
        If Not _loading Then
            _chart.DisplayAs3D = DisplayAs3DCheckbox.Checked
            RefreshPreviewChart()
            SetShowMarkerCheckBoxState()
        End If
    End Sub

    Private Sub ShadingeffectCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShadingeffectCheckbox.CheckedChanged
        If Not _loading Then
            _chart.ShadingEffect = ShadingeffectCheckbox.Checked
            RefreshPreviewChart()
        End If
    End Sub

    Private Sub AutoYCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AutoYCheckBox.CheckedChanged
        If Not _loading Then
            _chart.AutoY = AutoYCheckBox.Checked
            RefreshPreviewChart()
        End If
    End Sub

    ''' <summary>
    ''' The legend value box is usable only with the legend on, and turning the legend off clears
    ''' it, which updates the clone through its own handler.
    ''' </summary>
    Private Sub LegendCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LegendCheckBox.CheckedChanged
        ShowLegendValueCheckBox.Enabled = LegendCheckBox.Checked
        If Not _loading Then
            If Not LegendCheckBox.Checked Then ShowLegendValueCheckBox.Checked = False
            _chart.ShowLegend = LegendCheckBox.Checked
            RefreshPreviewChart()
        End If
    End Sub

    Private Sub ShowLegendValueCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShowLegendValueCheckBox.CheckedChanged
        If Not _loading Then
            _chart.ShowLegendValue = ShowLegendValueCheckBox.Checked
            RefreshPreviewChart()
        End If
    End Sub

    Private Sub ShowValueCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShowValueCheckbox.CheckedChanged
        ' Series-level handlers check _loadingSeriesInfo, not _loading, since ShowSeriesInfo is
        ' what fills them.
        If Not _loadingSeriesInfo Then
            _chartSeries.ShowValue = ShowValueCheckbox.Checked
            RefreshPreviewChart()
        End If
    End Sub

    Private Sub ShowMarkerCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShowMarkerCheckBox.CheckedChanged
        If Not _loadingSeriesInfo Then
            _chartSeries.ShowMarker = ShowMarkerCheckBox.Checked
            RefreshPreviewChart()
        End If
    End Sub

    ''' <summary>
    ''' Tendency and drill-down changes are stored without redrawing the preview.
    ''' </summary>
    Private Sub TendencyCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TendencyCheckBox.CheckedChanged
        If Not _loadingSeriesInfo Then
            _chartSeries.UseTendency = TendencyCheckBox.Checked
        End If
    End Sub

    Private Sub AllowDrillDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AllowDrillDownCheckBox.CheckedChanged
        If Not _loadingSeriesInfo Then
            _chartSeries.AllowDrilldown = AllowDrillDownCheckBox.Checked
        End If
    End Sub

    Private Sub TransparencyLevelUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TransparencyLevelUpDown.ValueChanged
        If Not _loadingSeriesInfo Then
            ' The Decimal value is converted to an Integer and stored as the series transparency
            ' level.
            _chartSeries.TransparencyLevel = Convert.ToInt32(TransparencyLevelUpDown.Value)
            RefreshPreviewChart()
        End If
    End Sub

    Private Sub SeriesTitleTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeriesTitleTextBox.TextChanged
        If Not _loadingSeriesInfo Then
            ' Same rule as the chart title: the series title changes only when the text differs
            ' from its resolved language text, and the list entry is refreshed either way.
            If String.Compare(Instances.Application.Languages.GetLangFromXML(_chartSeries.Title, Nothing), SeriesTitleTextBox.Text) <> 0 Then _chartSeries.Title = SeriesTitleTextBox.Text
            RefreshSeriesTitle()
        End If
    End Sub

    Private Sub SeriesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SeriesList.SelectedIndexChanged
        ' Main place where _chartSeries changes; skipped while other code edits SeriesList itself.
        If Not _ignoreSeriesListSelectionChange Then
            _chartSeries = GetSelectedSeries()
            ShowSeriesInfo()
        End If
    End Sub

    Private Sub SeriesTypeList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SeriesTypeList.SelectedIndexChanged
        If SeriesTypeList.SelectedItems.Count > 0 AndAlso (Not _loadingSeriesInfo And Not _ignoreSeriesTypeSelectionChange) Then
            _chartSeries.SeriesType = GetSelectedSeriesType()
            RefreshPreviewChart()
        End If
        ' The marker box state is updated even when writing the type is skipped, so it follows the
        ' list in every case.
        SetShowMarkerCheckBoxState()
    End Sub

    Private Sub DataSourceLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DataSourceLink.LinkClicked
        ShowDataBinding()
    End Sub

    Private Sub AddSeriesLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AddSeriesLinkLabel.LinkClicked
        AddSeries()
    End Sub

    Private Sub DeleteSeriesLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteSeriesLinkLabel.LinkClicked
        DeleteSeries()
    End Sub

    Private Sub LimitsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LimitsLink.LinkClicked
        ShowLimitsEditor()
    End Sub

    Private Sub EventsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EventsLink.LinkClicked
        ShowEventsEditor()
    End Sub

    ''' <summary>
    ''' The data source link is always enabled for data objects and for free queries only with the
    ''' permission. Outside series loading, any mode change drops the series' data source and
    ''' empties the summary.
    ''' </summary>
    Private Sub DataBindingComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataBindingComboBox.SelectedIndexChanged
        Select Case GetSelectedDataBindingMode()
            Case DataBindingMode.DataObjectMode
                DataSourceLink.Enabled = True
            Case DataBindingMode.FreeQueryMode
                DataSourceLink.Enabled = HasFreeQueryAccess()
        End Select
        If Not _loadingSeriesInfo Then
            _chartSeries.DataSource = Nothing
            DataSourceTextBox.Text = ""
        End If

    End Sub

    Private Sub AutoRefreshIntervalUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoRefreshIntervalUpDown.ValueChanged
        ' Minutes back to milliseconds: 5 * 1000 * 60 = 300000.
        If Not _loading Then _chart.AutoRefreshInterval = (Convert.ToInt32(AutoRefreshIntervalUpDown.Value) * 1000 * 60)
    End Sub

    Private Sub SeriesUpLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SeriesUpLink.LinkClicked
        MoveSeries(MoveDirection.Up)
    End Sub

    Private Sub SeriesUpLink_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeriesUpLink.DoubleClick
        MoveSeries(MoveDirection.Up)
    End Sub

    Private Sub SeriesDownLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SeriesDownLink.LinkClicked
        MoveSeries(MoveDirection.Down)
    End Sub

    Private Sub SeriesDownLink_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeriesDownLink.DoubleClick
        MoveSeries(MoveDirection.Down)
    End Sub

    Private Sub TitleLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TitleLinkLabel.LinkClicked

        ' The tag editor returns the edited title; the box then shows its resolved text, which
        ' TextChanged finds equal to the resolution and so does not overwrite.
        _chart.Title = Instances.Application.Languages.DisplayLangTagEditor(_chart.Title, Nothing)
        TitleTextBox.Text = Instances.Application.Languages.GetLangFromXML(_chart.Title, Nothing)
        RefreshPreviewChart()

    End Sub

    Private Sub SeriesTitleLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SeriesTitleLinkLabel.LinkClicked

        ' Edits the selected series' title; setting the box text runs
        ' SeriesTitleTextBox_TextChanged, which refreshes the list entry.
        Dim series As ChartSeries = GetSelectedSeries()

        If series IsNot Nothing Then
            series.Title = Instances.Application.Languages.DisplayLangTagEditor(series.Title, Nothing)
            SeriesTitleTextBox.Text = Instances.Application.Languages.GetLangFromXML(series.Title, Nothing)
        End If

    End Sub

#End Region

End Class
