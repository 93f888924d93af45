' Shows a dashboard indicator as a dotnetCHARTING WinForms chart, fills it from data objects or
' free SQL queries, and lets it drill down into a narrower chart or a data grid. Settings are kept
' as XML attributes through Serialize and Deserialize; Deserialize then builds the chart control,
' the filters and the filter toolbar, in that order. RefreshData builds one library series for
' each ChartSeries through GetSeriesData, which either runs SQL or aggregates records in memory
' with RetrieveData. It can pad gaps, then passes the result to UpdateChartData on the UI thread,
' and that step needs the new collection to match _seriesCollection index by index. Chart
' drill-downs keep the earlier state in _initialChart, and DrilldownBack undoes one level. Limits
' become coloured axis bands, and events run actions after a refresh when the highest limit level
' or the values change.
Imports dotnetCHARTING.WinForms
Imports System.Text
Imports System.Xml
Imports System.Threading
Imports Tordezo.Foundation
Imports SysaFen
Imports RalleRix
Imports EvmeVio
Imports LormeVio
Imports Janus.Windows.UI.CommandBars

Partial Public Class Chart
    Implements IIndicator
#Region "Private consts"
    ''' <summary>
    ''' Written to the "Version" attribute by Serialize. Deserialize uses 1 when the attribute is
    ''' missing, and UpdateChartVersion resets free-query detection for versions 1 to 3, so a higher
    ''' value needs a matching branch there.
    ''' </summary>
    Private Const ChartVersion As Integer = 4
    Private Const ChartLicense As String = "YOUR_DOTNETCHARTING_LICENSE_KEY"
    ''' <summary>
    ''' Number of decimals every Y value keeps after Math.Round, before it becomes a chart element.
    ''' For example, 12.3456 becomes 12.35. Midpoint ties round to even, which is the Math.Round
    ''' default.
    ''' </summary>
    Private Const DecimalPrevision As Integer = 2

    ''' <summary>
    ''' Joins date parts in two places: in the SQL text from GetDatePartSeparator and in the
    ''' in-memory keys from RetrieveDatePartValue. Both paths therefore give keys in the same
    ''' "year/MM" shape, which FillMissingPeriod parses back.
    ''' </summary>
    Private Const DateSeparator As String = "/"
    Private Const TimeSeparator As String = ":"

    ''' <summary>
    ''' Used only as the text identifier passed with Lang_Project to Languages.GetText for the
    ''' query-timeout question in GetSeriesData. It is not a duration.
    ''' </summary>
    Private Const Connection_TimeOut As Integer = 54
    Private Const Lang_Project As String = "Foundation"
#End Region

#Region "Public events"

    ''' <summary>
    ''' Every public event passes this Chart as sender so the host can follow it. Selected is raised
    ''' on toolbar Enter, on chart GotFocus while not highlighted, and when the drill-down grid
    ''' reports Selected.
    ''' </summary>
    <CLSCompliant(False)> Public Event Selected(ByVal sender As IIndicator)
    <CLSCompliant(False)> Public Event Unselected(ByVal sender As IIndicator)
    <CLSCompliant(False)> Public Event ShowPropertiesPage(ByVal sender As IIndicator)
    <CLSCompliant(False)> Public Event ShowContextualMenu(ByVal sender As IIndicator)
    ''' <summary>
    ''' Raised after every modeless drill-down step and every successful DrilldownBack, once
    ''' _drilldownLevel has changed.
    ''' </summary>
    <CLSCompliant(False)> Public Event ChartDrilldownLevelChanged(ByVal sender As Chart)
    ''' <summary>
    ''' Raised instead of reloading data directly. Its sources are Enter in a filter edit box, a
    ''' filter value change when the auto-refresh setting is on, a toolbar click that asks for a
    ''' refresh, and leaving a drill-down grid whose data was refreshed.
    ''' </summary>
    <CLSCompliant(False)> Public Event DoRefreshData(ByVal sender As Chart)

#End Region

#Region "Private variables"
    ''' <summary>
    ''' Created by CreateChart from Deserialize or Attach, and disposed and cleared by Detach. Many
    ''' methods use it without a null check, so they need one of those two calls first.
    ''' </summary>
    Private WithEvents _chart As dotnetCHARTING.WinForms.Chart
    ''' <summary>
    ''' Set only while a modeless drill-down shows a grid: ShowDataGrid creates it and
    ''' DetachDataGrid clears it. DrilldownBack tests it for Nothing to decide which kind of
    ''' drill-down to undo.
    ''' </summary>
    Private WithEvents _dataGrid As DataGrid
    ''' <summary>
    ''' Parent for the chart, the drill-down grid and the toolbar. Attach creates it once and reuses
    ''' it when the indicator is attached again; IsModalHost reads its parent.
    ''' </summary>
    Private _controlContainer As Control
    ''' <summary>
    ''' Chooses what Control returns and which branch Highlight, RefreshData, Detach and SetTitle
    ''' take. ShowDataGrid and ShowChart switch it.
    ''' </summary>
    Private _mode As ChartMode = ChartMode.Chart

    ''' <summary>
    ''' Rises by one for each modeless drill-down and falls in DrilldownBack. Zero means the chart
    ''' shows its saved configuration and allows the properties page on double-click.
    ''' </summary>
    Private _drilldownLevel As Integer
    Private _highlighted As Boolean

    Private _previewMode As Boolean
    Private _autoRefreshTickCount As Integer
    ''' <summary>
    ''' True while CreateToolbar builds filter commands, so that value-change events fired during
    ''' construction do not start refreshes.
    ''' </summary>
    Private _loadingFilters As Boolean
    ''' <summary>
    ''' Set when RefreshData runs while the grid is shown. DrilldownBack then raises DoRefreshData
    ''' once, so the restored chart is reloaded as well.
    ''' </summary>
    Private _dataGridDataRefreshed As Boolean
    ''' <summary>
    ''' Milliseconds spent retrieving all series in the last chart-mode RefreshData. Drawing is not
    ''' counted. The value is saved in the XML and shown in the title by SetTitle.
    ''' </summary>
    Private _refreshTotalTime As Double

    ''' <summary>
    ''' XML snapshot taken before a modeless chart drill-down. While it is set, Serialize returns a
    ''' copy of it, so the drilled state is never persisted. A second chart drill-down therefore
    ''' stores that same first snapshot again.
    ''' </summary>
    Private _initialChart As XmlElement
#End Region

#Region "Private properties"
    ''' <summary>
    ''' Created together with _toolbar by FilterUtils.CreateFilterToolbar and released by
    ''' DeleteToolbar. AttachToolbar binds it to _controlContainer.
    ''' </summary>
    Private _commandManager As UICommandManager
    Private WithEvents _toolbar As UICommandBar

#End Region

#Region "Properties"
    ReadOnly Property Type() As IndicatorType Implements IIndicator.Type
        Get
            Type = IndicatorType.Chart
        End Get
    End Property
    ''' <summary>
    ''' Returns the control that is visible at the moment. In DataGrid mode this needs _dataGrid,
    ''' which ShowDataGrid guarantees.
    ''' </summary>
    ReadOnly Property Control() As System.Windows.Forms.Control Implements IIndicator.Control
        Get
            If _mode = ChartMode.Chart Then
                Control = _chart
            Else
                Control = _dataGrid.Control
            End If
        End Get
    End Property

    ReadOnly Property Highlighted() As Boolean Implements IIndicator.Highlighted
        Get
            Highlighted = _highlighted
        End Get
    End Property

    ''' <summary>
    ''' Milliseconds, stored in the "RefreshInterval" attribute. RefreshData does not read it; it
    ''' only resets the tick counter beside it.
    ''' </summary>
    Property AutoRefreshInterval() As Integer Implements IIndicator.AutoRefreshInterval
        Get
            Return _refreshInterval
        End Get
        Set(ByVal Value As Integer)
            _refreshInterval = Value
        End Set
    End Property

    Property AutoRefreshTickCount() As Integer Implements IIndicator.AutoRefreshTickCount
        Get
            Return _autoRefreshTickCount
        End Get
        Set(ByVal Value As Integer)
            _autoRefreshTickCount = Value
        End Set
    End Property

#End Region

#Region "Public methods"

    ''' <summary>
    ''' Uses forceSelection False, so the chart is repainted only when the highlighted state really
    ''' changes.
    ''' </summary>
    Overloads Sub Highlight(ByVal selected As Boolean) Implements IIndicator.Highlight
        Highlight(selected, False)
    End Sub

    ''' <summary>
    ''' The chart background marks the state: WhiteSmoke when selected, White otherwise.
    ''' forceSelection repaints even when the state is unchanged, which ShowDataGrid and ShowChart
    ''' need after swapping controls. In grid mode the state is passed on to the grid instead.
    ''' </summary>
    Overloads Sub Highlight(ByVal selected As Boolean, ByVal forceSelection As Boolean) Implements IIndicator.Highlight
        If _highlighted <> selected Or forceSelection Then
            _highlighted = selected
            If _mode = ChartMode.Chart Then
                Dim background As Color
                If selected Then
                    background = Color.WhiteSmoke
                Else
                    background = Color.White
                End If
                If Not _chart Is Nothing Then
                    _chart.Background.Color = background
                    _chart.Refresh()
                End If
            ElseIf Not _dataGrid Is Nothing Then
                _dataGrid.Highlight(selected, forceSelection)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Greys the title and the no-data label while a refresh is waiting. False gives the colours
    ''' back through SetTitleColor, which depends on the data-binding settings. This method reads
    ''' _chart without a null check.
    ''' </summary>
    Public Sub SetRefreshDataPending(ByVal pending As Boolean) Implements IIndicator.SetRefreshDataPending
        If pending Then
            _chart.TitleBox.Label.Color = Color.DarkGray
            _chart.NoDataLabel.Color = Color.DarkGray
        Else
            SetTitleColor()
        End If
        _chart.Refresh()
    End Sub

    ''' <summary>
    ''' A shown grid is detached first. The chart control is then disposed and cleared, so the next
    ''' Attach or Deserialize builds a new one.
    ''' </summary>
    Public Sub Detach() Implements IIndicator.Detach
        If _mode = ChartMode.DataGrid Then
            _dataGrid.Detach()
        End If
        If Not _chart Is Nothing Then
            _chart.Dispose()
            _chart = Nothing
        End If
    End Sub

    ReadOnly Property ToolBar() As UICommandBar
        Get
            Return _toolbar
        End Get
    End Property

    ReadOnly Property SeriesCollection() As ChartSeriesCollection
        Get
            Return _seriesCollection
        End Get
    End Property

    ReadOnly Property Limits() As ChartLimitsCollection
        Get
            Return _limits
        End Get
    End Property

    <CLSCompliant(False)> Property Events() As CEvents
        Get
            Return _events
        End Get
        Set(ByVal Value As CEvents)
            _events = Value
        End Set
    End Property

    ''' <summary>
    ''' A GUID in braces from the constructor, changed by GetClone when createNewID is set.
    ''' Drill-down grids copy it.
    ''' </summary>
    Property ID() As String
        Get
            Return _id
        End Get
        Set(ByVal Value As String)
            _id = Value
        End Set
    End Property

    Property ChartType() As ChartType
        Get
            Return _chartType
        End Get
        Set(ByVal Value As ChartType)
            _chartType = Value
        End Set
    End Property

    Property PreviewMode() As Boolean
        Get
            Return _previewMode
        End Get
        Set(ByVal Value As Boolean)
            _previewMode = Value
        End Set
    End Property

    Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property

    Property DisplayAs3D() As Boolean
        Get
            Return _displayAs3D
        End Get
        Set(ByVal Value As Boolean)
            _displayAs3D = Value
        End Set
    End Property

    Property ShadingEffect() As Boolean
        Get
            Return _shadingEffect
        End Get
        Set(ByVal Value As Boolean)
            _shadingEffect = Value
        End Set
    End Property

    Property ShowLegend() As Boolean
        Get
            Return _showLegend
        End Get
        Set(ByVal Value As Boolean)
            _showLegend = Value
        End Set
    End Property

    Property ShowLegendValue() As Boolean
        Get
            Return _showLegendValue
        End Get
        Set(ByVal Value As Boolean)
            _showLegendValue = Value
        End Set
    End Property

    Property AutoY() As Boolean
        Get
            Return _autoY
        End Get
        Set(ByVal Value As Boolean)
            _autoY = Value
        End Set
    End Property

    ReadOnly Property DrilldownLevel() As Integer
        Get
            Return _drilldownLevel
        End Get
    End Property

    Property Tag() As String
        Get
            Return _tag
        End Get
        Set(ByVal Value As String)
            _tag = Value
        End Set
    End Property

    Overloads Function Serialize(ByVal element As XmlElement) As XmlElement Implements IIndicator.Serialize
        Return Serialize(element, True)
    End Function

    ''' <summary>
    ''' While a drill-down snapshot exists, the element argument is ignored and an imported deep
    ''' copy of the snapshot is returned. Otherwise attributes and child nodes are written onto
    ''' element, which is returned. serializeData is passed to the series collection to decide
    ''' whether element values are stored, as GetClone uses it.
    ''' </summary>
    Overloads Function Serialize(ByVal element As XmlElement, ByVal serializeData As Boolean) As XmlElement Implements IIndicator.Serialize
        If Not _initialChart Is Nothing Then
            Serialize = element.OwnerDocument.ImportNode(_initialChart, True)
        Else
            Dim currentCultureInfo As System.Globalization.CultureInfo
            currentCultureInfo = Thread.CurrentThread.CurrentCulture
            ' Doubles and the timestamp are turned into attribute strings under the invariant
            ' culture. This keeps the file readable on any machine; for example, 1234.5 is written
            ' with a dot, not a locale comma.
            Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

            With element
                .SetAttribute("ID", _id)
                .SetAttribute("Title", _title)
                .SetAttribute("ChartType", CInt(_chartType))
                ' CInt on a Boolean gives -1 for True and 0 for False. Deserialize reads these
                ' back through implicit conversion, where any nonzero number string is True.
                .SetAttribute("DisplayAs3D", CInt(_displayAs3D))
                .SetAttribute("ShadingEffect", CInt(_shadingEffect))
                .SetAttribute("ShowLegend", CInt(_showLegend))
                .SetAttribute("ShowLegendValue", CInt(_showLegendValue))
                .SetAttribute("RefreshInterval", _refreshInterval)
                .SetAttribute("LastQueryResultTimeStamp", _lastQueryResultTimeStamp)
                .SetAttribute("Version", ChartVersion)
                .SetAttribute("Tag", _tag)
                .SetAttribute("FillMissingElements", CInt(_fillMissingElements))
                .SetAttribute("RefreshTotalTime", _refreshTotalTime)
                .SetAttribute("AutoY", CInt(_autoY))
                'ADDED LIMITS AND EVENTS
                If _seriesCollection.Count > 0 Then
                    .AppendChild(_seriesCollection.Serialize(.OwnerDocument.CreateElement("SeriesCollection"), serializeData))
                End If

                If _limits.Count > 0 Then
                    .AppendChild(_limits.Serialize(.OwnerDocument.CreateElement("Limits")))
                End If

                If Not _events Is Nothing Then
                    If _events.Count > 0 Then
                        ' The events object goes through the application's generic serializer into
                        ' an "Events" node, which Deserialize reads back with
                        ' LoadSerializerFromNode.
                        .AppendChild(Tordezo.Foundation.Instances.Application.Utils.GetNodeFromSerializer(_events, .OwnerDocument.CreateElement("Events")))
                    End If
                End If
            End With

            Thread.CurrentThread.CurrentCulture = currentCultureInfo

            Serialize = element
        End If
    End Function

    Overloads Function Deserialize(ByVal element As XmlElement) As Boolean Implements IIndicator.Deserialize
        Return Deserialize(element, True)
    End Function

    ''' <summary>
    ''' Series and limits are cleared first, so deserializing twice does not double them. The
    ''' version defaults to 1 when the attribute is missing. The result is always True: conversion
    ''' errors in attributes propagate, and the culture is restored in Finally.
    ''' </summary>
    Overloads Function Deserialize(ByVal element As XmlElement, ByVal deserializeData As Boolean) As Boolean Implements IIndicator.Deserialize
        Dim version As Integer
        Dim attribute As XmlAttribute
        Dim childElement As XmlElement
        Dim currentCultureInfo As System.Globalization.CultureInfo
        version = 1

        _seriesCollection.Clear()
        _limits.Clear()

        currentCultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

        Try
            ' Each attribute is matched by name and converted implicitly from its string. Unknown
            ' attributes are ignored and missing ones keep their current field values.
            For Each attribute In element.Attributes
                Select Case attribute.Name
                    Case "ID"
                        _id = attribute.Value
                    Case "Title"
                        _title = attribute.Value
                    Case "ChartType"
                        _chartType = attribute.Value
                    Case "DisplayAs3D"
                        _displayAs3D = attribute.Value
                    Case "ShadingEffect"
                        _shadingEffect = attribute.Value
                    Case "ShowLegend"
                        _showLegend = attribute.Value
                    Case "ShowLegendValue"
                        _showLegendValue = attribute.Value
                    Case "RefreshInterval"
                        _refreshInterval = attribute.Value
                    Case "LastQueryResultTimeStamp"
                        _lastQueryResultTimeStamp = attribute.Value
                    Case "Version"
                        version = attribute.Value
                    Case "Tag"
                        _tag = attribute.Value
                    Case "FillMissingElements"
                        _fillMissingElements = attribute.Value
                    Case "RefreshTotalTime"
                        _refreshTotalTime = attribute.Value
                    Case "AutoY"
                        _autoY = attribute.Value
                End Select
            Next

        Finally
            Thread.CurrentThread.CurrentCulture = currentCultureInfo
        End Try

        ' The chart control must exist before the child nodes are read, because the
        ' SeriesCollection branch adds library series to it directly.
        If _chart Is Nothing Then CreateChart()
        For Each childElement In element.ChildNodes
            Select Case childElement.Name
                Case "SeriesCollection"
                    'CALL DESERIALIZE AND PASS THROUGH PARAMETER 'DESERIALIZEDATA'
                    _seriesCollection.Deserialize(childElement, deserializeData)
                    Dim dataSeries As ChartSeries
                    For Each dataSeries In _seriesCollection
                        ' Only series loaded with elements, that is saved with data, go into the
                        ' chart now; empty ones appear after the next RefreshData.
                        If dataSeries.Series.Elements.Count > 0 Then
                            _chart.SeriesCollection.Add(dataSeries.Series)
                        End If
                    Next
                    ' The Y axis is fitted to the elements just loaded, so a clone made with data
                    ' looks right before any query runs.
                    UpdateYAxis(_chart.SeriesCollection, _chart)

                Case "Limits"
                    _limits.Deserialize(childElement)
                Case "Events"
                    ' A new events object is created for each Events node, replacing any earlier
                    ' one.
                    _events = New CEventsClass

                    Tordezo.Foundation.Instances.Application.Utils.LoadSerializerFromNode(childElement, _events)

            End Select
        Next

        ' Version fixes run before SetChartProperties so the title colour reflects the reset
        ' detection state. CreateFilters must run before HasFilters, which counts the filters it
        ' fills in.
        UpdateChartVersion(version)
        SetChartProperties()
        CreateFilters()
        If HasFilters() Then
            If _toolbar Is Nothing Then
                CreateToolbar()
            Else
                ' An existing toolbar is kept, and only its command references are pointed at the
                ' new series objects.
                Application.FilterUtils.UpdateReferences(_toolbar, _seriesCollection)
            End If
        End If

        Deserialize = True
    End Function

    ''' <summary>
    ''' Data-object series saved by versions 1 to 3 have their free-query choice reset to Unknown,
    ''' so the next GetSeriesData tries again to turn the data object into one SQL statement.
    ''' Version 4 and above, and any other value, are left alone.
    ''' </summary>
    Private Sub UpdateChartVersion(ByVal version As Integer)
        'If version < 4 then we have to verify the use of freequery and set 
        'it accordingly (see this.RefreshData() for details.)
        If version = 1 Or version = 2 Or version = 3 Then
            Dim series As ChartSeries
            For Each series In _seriesCollection
                If series.DataSourceMode = DataBindingMode.DataObjectMode Then
                    CType(series.DataSource, DataObjectInfo).UseFreeQuery = DynaTriStateBoolean.Unknown
                End If
            Next
        End If

    End Sub

    <CLSCompliant(False)> Overloads Function RefreshData(ByVal database As Tordezo.Core.Database) As Boolean Implements IIndicator.RefreshData
        ' The application object is supplied here, so the full overload keeps the database passed
        ' in.
        RefreshData = RefreshData(Instances.Application.AppObject, database)
    End Function

    <CLSCompliant(False)> Overloads Function RefreshData(ByVal app As CApplication) As Boolean Implements IIndicator.RefreshData
        RefreshData = RefreshData(app, Nothing)
    End Function

    ''' <summary>
    ''' Passing Nothing for both makes the full overload use the application's shared app object and
    ''' database.
    ''' </summary>
    <CLSCompliant(False)> Overloads Function RefreshData() As Boolean Implements IIndicator.RefreshData
        RefreshData = RefreshData(Nothing, Nothing)
    End Function

    ''' <summary>
    ''' In chart mode every series is fetched into a new library collection off the displayed chart.
    ''' It is then drawn through UpdateChartData and checked for event triggers against a snapshot
    ''' taken before fetching. In grid mode the grid reloads itself. Both modes reset the tick
    ''' counter, and the result is always True.
    ''' </summary>
    <CLSCompliant(False)> Overloads Function RefreshData(ByVal app As CApplication, ByVal database As Tordezo.Core.Database) As Boolean Implements IIndicator.RefreshData
        ' The shared database is used only when no app is given; a caller that passes an app keeps
        ' the database it passed, even Nothing.
        If app Is Nothing Then
            app = Instances.Application.AppObject
            database = Instances.Application.Database
        End If

        If _mode = ChartMode.Chart Then
            'BEGIN PREVIOUS LIMIT AND VALUE VARIABLES
            '===========================================
            Dim previousLimitLevel As LimitLevel
            Dim previousValuesData As String

            previousValuesData = ""
            '=============================================

            Dim newSeriesCollection As New dotnetCHARTING.WinForms.SeriesCollection
            Dim chartSeries As ChartSeries
            Dim series As Series
            Dim startTime As DateTime
            Dim processEvents As Boolean
            ' Events are handled only when events are defined, the events setting is on and at
            ' least one series exists. The limit level and the value string are captured before
            ' fetching, so ProcessEventsActions can compare against them.
            If Not _events Is Nothing AndAlso _events.Count > 0 AndAlso CBool(app.Settings.GetSetting(DalbeDor.dasDashboardProcessEventsActions)) _
                AndAlso Me._seriesCollection.Count > 0 Then
                previousLimitLevel = GetHigherLimitLevel()
                If Not _events.Item(ChartEvent.OnValueChanged) Is Nothing Then
                    previousValuesData = Me._seriesCollection.ValuesData
                End If
                processEvents = True
            End If
            ' Timing covers only data retrieval for all series, not drawing, and is stored in
            ' _refreshTotalTime for the title.
            startTime = Now()
            For Each chartSeries In _seriesCollection
                series = Nothing
                Select Case chartSeries.DataSourceMode
                    Case DataBindingMode.DataObjectMode
                        series = GetSeriesData(app, database, CType(chartSeries.DataSource, DataObjectInfo), chartSeries)
                        ' Period padding applies only to data-object series that returned a
                        ' series; free-query results are used as returned.
                        If CType(chartSeries.DataSource, DataObjectInfo).FillMissingPeriod AndAlso Not series Is Nothing Then FillMissingPeriod(chartSeries, series)
                    Case DataBindingMode.FreeQueryMode
                        series = GetSeriesData(app, database, CType(chartSeries.DataSource, FreeQueryInfo), chartSeries)
                End Select
                ' A failed or empty source still adds an empty Series, so position i in the new
                ' collection keeps matching position i in _seriesCollection, which UpdateChartData
                ' needs.
                If series Is Nothing Then
                    newSeriesCollection.Add(New Series)
                Else
                    newSeriesCollection.Add(series)
                End If
            Next
            If _fillMissingElements Then
                FillMissingElements(newSeriesCollection)
            End If
            _refreshTotalTime = Now.Subtract(startTime).TotalMilliseconds
            ' When called from a worker thread, UpdateChartData is marshalled to the chart's
            ' thread with Invoke, which blocks until it ends. Event processing then continues on
            ' the calling thread against the updated series.
            If _chart.InvokeRequired Then
                _chart.Invoke(New UpdateChartDataDelegate(AddressOf UpdateChartData), newSeriesCollection)
            Else
                UpdateChartData(newSeriesCollection)
            End If

            'DO EVENTS PROCESSING IF NEEDED
            '=========================================
            If processEvents Then
                ProcessEventsActions(previousLimitLevel, previousValuesData)
            End If

        Else
            ' Remembered so DrilldownBack can ask the host to refresh the chart that the grid
            ' covered.
            _dataGridDataRefreshed = True
            _dataGrid.RefreshData(app, database)
        End If

        _autoRefreshTickCount = 0
        RefreshData = True
    End Function

    ''' <summary>
    ''' Runs one SQL query for a series and returns the result as chart elements, or Nothing on an
    ''' empty query, a wrong column count or a handled error; the user is told through message
    ''' boxes. For gauges, one column is read as a single scalar. Two columns are read as label and
    ''' value pairs for any chart type. QueryTimeOut is in seconds, and the timeout retry passes 0.
    ''' </summary>
    Private Function GetSeriesData(ByVal app As CApplication, ByVal database As Tordezo.Core.Database, ByVal freeQueryInfo As FreeQueryInfo, ByVal chartSeries As ChartSeries, Optional ByVal QueryTimeOut As Integer = 30) As Series
        Dim hasExistingTrendInfo As Boolean
        Dim dataObjectHasValidCells As Boolean
        Dim previousValue As Double

        If freeQueryInfo.Query <> "" Then

            'DETECTED GAUGE CHARTS
            '================================
            If ChartUtils.IsGaugeChartStyle(_chartType) Then
                ' A gauge's trend needs the value shown before this refresh; it is taken only when
                ' the old series has exactly one element.
                If chartSeries.UseTendency AndAlso chartSeries.Series.Elements.Count = 1 Then
                    hasExistingTrendInfo = True
                    previousValue = chartSeries.Series.Elements.Item(0).YValue
                End If
            End If

            Dim cmd As IDbCommand
            Dim reader As IDataReader
            Dim series As New Series

            chartSeries.Lock = True

            InitSeries(chartSeries, series)
            freeQueryInfo.LastDataUpdatedBy = Instances.Application.Security.CurrentUser.UserName

            ' The query text first has its dynamic parts resolved, then its filter placeholders
            ' filled from this chart's toolbar values for this series' filters. The database then
            ' builds a command from the result.
            cmd = database.GetNewCommandObject(FilterUtils.ParseFilters(_toolbar, chartSeries.Filters, app.Utils.ParseDynamicString(freeQueryInfo.Query)), Nothing)
            reader = Nothing
            Try
                cmd.CommandTimeout = QueryTimeOut
                reader = cmd.ExecuteReader

                ' A gauge query with one column is closed as a reader and executed again with
                ' ExecuteScalar, giving a single unnamed element.
                If ChartUtils.IsGaugeChartStyle(_chartType) AndAlso reader.FieldCount = 1 Then
                    Dim gaugeValue As Object
                    Dim yValue As Double

                    reader.Close()
                    gaugeValue = cmd.ExecuteScalar
                    ' DBNull or a value that does not parse as a number gives 0; otherwise the
                    ' value is rounded, for example 3.14159 to 3.14.
                    If TypeOf gaugeValue Is System.DBNull OrElse Not Double.TryParse(gaugeValue, yValue) Then
                        yValue = 0
                    Else
                        yValue = Math.Round(CDbl(gaugeValue), DecimalPrevision)
                    End If

                    series.Elements.Add(New Element("", yValue))
                    SetGaugeElementTrentInfo(series, hasExistingTrendInfo, previousValue, yValue, chartSeries.Color)
                    GetSeriesData = series
                    Exit Function

                ElseIf reader.FieldCount = 2 Then
                    Dim key As String, value As Double

                    dataObjectHasValidCells = True
                    While reader.Read()
                        If reader.IsDBNull(0) Then
                            key = String.Empty
                        Else
                            key = Instances.Application.Languages.GetLangFromXML(reader.GetValue(0))
                            If String.IsNullOrEmpty(key) Then key = String.Empty
                        End If
                        If reader.IsDBNull(1) Then
                            value = 0
                        Else
                            value = Math.Round(CDbl(reader.GetValue(1)), DecimalPrevision)
                        End If

                        series.Elements.Add(New Element(key, value))
                    End While

                    dataObjectHasValidCells = False
                    GetSeriesData = series
                    Exit Function
                Else
                    MessageBox.Show(String.Format(Instances.Resources.GetText(Lang.InvalidFieldCount, "Common"), chartSeries.ParsedTitle), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch exp As DataException
                MessageBox.Show(exp.Message, Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch exp As InvalidCastException
                If dataObjectHasValidCells Then
                    MessageBox.Show(String.Format(Instances.Resources.GetText(Lang.SecondFieldMustBeNumeric, "Common"), chartSeries.ParsedTitle), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(exp.Message, Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch exp As Exception
                ' A timeout is recognised only by searching the message for "timeout expired",
                ' ignoring case. If the user agrees, the reader and command are released and the
                ' query runs again with timeout 0, which removes the command time limit. Other
                ' errors go to the application's exception handler.
                If exp.Message.IndexOf("timeout expired", StringComparison.InvariantCultureIgnoreCase) > -1 Then
                    If MessageBox.Show(Instances.Application.Languages.GetText(Connection_TimeOut, Lang_Project), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        If Not reader Is Nothing Then
                            reader.Close()
                            reader.Dispose()
                        End If
                        If Not cmd Is Nothing Then
                            cmd.Dispose()
                        End If
                        GetSeriesData = GetSeriesData(app, database, freeQueryInfo, chartSeries, 0)
                        Exit Function
                    End If
                Else
                    Instances.Application.ThrowException(exp)
                End If
            Finally
                If Not reader Is Nothing Then
                    'CLOSE THE READER
                    reader.Close()
                    'KILL OBJECT
                    reader.Dispose()
                End If
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If
            End Try
        End If
        ' Reached on an empty query, a wrong column count, a handled error, or a declined timeout
        ' retry.
        GetSeriesData = Nothing
    End Function

    ''' <summary>
    ''' Builds a series from a data-object source. A stored Yes goes straight to the cached SQL.
    ''' Otherwise the object and members are resolved and, when the choice is still Unknown, a
    ''' single SQL statement is tried; the outcome is stored on the DataObjectInfo as Yes or No.
    ''' When No is stored, or the statement cannot be built, RetrieveData aggregates record by
    ''' record. Missing IDs, objects or members give Nothing, with a message for members.
    ''' </summary>
    Private Function GetSeriesData(ByVal app As CApplication, ByVal database As Tordezo.Core.Database, ByVal dataObjectInfo As DataObjectInfo, ByVal chartSeries As ChartSeries) As Series
        Dim useExistingTrendInfo As Boolean
        Dim hasExistingTrendInfo As Boolean
        Dim previousValue As Double

        If dataObjectInfo.UseFreeQuery = DynaTriStateBoolean.Yes Then
            GetSeriesData = GetSeriesData(app, database, dataObjectInfo.FreeQuery, chartSeries)
        Else
            If dataObjectInfo.DataObjectID <> "" Then
                Dim section As EvmeVio.ISection
                Dim memberX As IMember
                Dim memberY As IMember

                Dim dataObject As CDataObject

                'SEEMS TO BE A VB BUG IN .NET FRAMEWORK - VISUALSTUDIO 2002
                'FORCES THE USE A LA LIBRARY INTERFACE OF THE DATABASE COMPONENT
                'PASSING ALSO THE 'CONNECTIONSTRING' (NOT FOUND THEN IN CHILD THREAD)
                If _chart.InvokeRequired AndAlso Application.UseSeparateAppObject Then
                    dataObject = app.BusinessObjectUtils.GetDataObject(dataObjectInfo.DataObjectID)
                Else
                    dataObject = dataObjectInfo.DataObject
                End If

                If Not dataObject Is Nothing Then

                    Dim values As SortedList
                    Dim countByKeyList As Hashtable

                    section = dataObject.Sections.Header

                    memberX = Nothing
                    memberY = Nothing

                    ' Gauges never use an X member, so all records aggregate under the single key
                    ' "" and give one value.
                    If Not ChartUtils.IsGaugeChartStyle(_chartType) AndAlso dataObjectInfo.MemberX <> "" Then
                        memberX = app.BusinessObjectUtils.GetMember(section, dataObjectInfo.MemberX)
                        If memberX Is Nothing Then
                            MessageBox.Show(String.Format(Instances.Resources.GetText(Lang.FieldDoesNotExists, "Common"), dataObjectInfo.MemberX, chartSeries.ParsedTitle), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GetSeriesData = Nothing
                            Exit Function
                        End If
                    End If

                    ' Count needs no Y member; every other summary requires one.
                    If dataObjectInfo.SummaryType <> SummaryType.Count Then
                        memberY = app.BusinessObjectUtils.GetMember(section, dataObjectInfo.MemberY)
                        If memberY Is Nothing Then
                            MessageBox.Show(String.Format(Instances.Resources.GetText(Lang.FieldDoesNotExists, "Common"), dataObjectInfo.MemberY, chartSeries.ParsedTitle), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GetSeriesData = Nothing
                            Exit Function
                        End If

                    End If

                    'EXECUTE FREE QUERY IF HAS BEEN FIGURED OUT THAT NO VB CODE IS NEEDED
                    If dataObjectInfo.UseFreeQuery = DynaTriStateBoolean.Unknown Then
                        Dim freeQuery As FreeQueryInfo
                        freeQuery = GetFreeQueryFromDataObjectInfo(dataObjectInfo, section, memberX, memberY)
                        If Not freeQuery Is Nothing Then
                            dataObjectInfo.UseFreeQuery = DynaTriStateBoolean.Yes
                            dataObjectInfo.FreeQuery = freeQuery
                            GetSeriesData = GetSeriesData(app, database, dataObjectInfo.FreeQuery, chartSeries)
                            Exit Function
                        Else
                            dataObjectInfo.UseFreeQuery = DynaTriStateBoolean.No
                        End If
                    End If

                    countByKeyList = Nothing
                    values = Nothing

                    If ChartUtils.IsGaugeChartStyle(_chartType) AndAlso chartSeries.UseTendency Then
                        'here we have to set the previous found value and check if number of element is correct
                        'if all the check are ok ill go to set necessary info to current Series.
                        useExistingTrendInfo = True
                        If chartSeries.Series.Elements.Count = 1 Then
                            hasExistingTrendInfo = True
                            previousValue = chartSeries.Series.Elements.Item(0).YValue
                        End If
                    End If

                    Dim series As New Series
                    chartSeries.Lock = True
                    InitSeries(chartSeries, series)

                    If RetrieveData(chartSeries, dataObjectInfo, section, memberX, memberY, values, countByKeyList) Then
                        ' With no records, a gauge still gets one zero element so it draws; other
                        ' chart types stay empty.
                        If values.Count = 0 Then
                            If ChartUtils.IsGaugeChartStyle(_chartType) Then
                                Dim zeroSerieValue As Double

                                zeroSerieValue = 0
                                series.Elements.Add(New Element("", zeroSerieValue))
                                If useExistingTrendInfo Then
                                    SetGaugeElementTrentInfo(series, hasExistingTrendInfo, previousValue, zeroSerieValue, chartSeries.Color)
                                End If
                            End If

                        Else
                            Dim i As Integer
                            ' Keys come out in SortedList order, ascending by string comparison,
                            ' which is why date keys are zero-padded.
                            For i = 0 To values.Count - 1
                                Dim value As Double
                                If dataObjectInfo.SummaryType = SummaryType.Average Then
                                    ' Average divides each key's total by its own value count; for
                                    ' example, a total of 10 over 4 values gives 2.5.
                                    value = Math.Round(CDbl(values.GetByIndex(i)) / CInt(countByKeyList.Item(values.GetKey(i))), DecimalPrevision)
                                Else
                                    value = Math.Round(CDbl(values.GetByIndex(i)), DecimalPrevision)
                                End If
                                series.Elements.Add(New Element(CStr(values.GetKey(i)), value))
                                ' For gauges the trend colour is set for each element, but
                                ' SetGaugeElementTrentInfo attaches the difference only when the
                                ' series holds exactly one element.
                                If useExistingTrendInfo Then
                                    SetGaugeElementTrentInfo(series, hasExistingTrendInfo, previousValue, value, chartSeries.Color)
                                End If
                            Next
                        End If
                        GetSeriesData = series
                        Exit Function
                    End If
                End If
            End If
            GetSeriesData = Nothing
        End If
    End Function

    ''' <summary>
    ''' Makes the first series hold every element name used by the later series, inserting a zero
    ''' element with hidden value for each missing name. Names are compared ignoring case, and the
    ''' insertion point assumes the first series is sorted ascending. For example, first series A, C
    ''' and second series B, D: B goes in at index 1 and D at the end. Later series are not padded,
    ''' and with fewer than two series nothing changes.
    ''' </summary>
    Private Shared Sub FillMissingElements(ByVal targetSeriesCollection As dotnetCHARTING.WinForms.SeriesCollection)
        If targetSeriesCollection.Count > 1 Then
            Dim series As Series
            Dim element As Element
            Dim missingElement As Element
            Dim found As Boolean
            Dim insertIndex As Integer
            Dim i As Integer
            Dim mainSeries As Series

            mainSeries = targetSeriesCollection.Item(0)

            'I START FROM THE SECOND SERIES
            For i = 1 To targetSeriesCollection.Count - 1
                series = targetSeriesCollection.Item(i)
                For Each element In series.Elements
                    found = False
                    insertIndex = 0
                    For Each missingElement In mainSeries.Elements
                        ' insertIndex counts the smaller names before the first larger one, so a
                        ' missing name lands in sorted position.
                        Select Case String.Compare(missingElement.Name, element.Name, True, System.Globalization.CultureInfo.InvariantCulture)
                            Case 0
                                found = True
                                Exit For
                            Case -1
                                insertIndex += 1
                            Case 1
                                Exit For
                        End Select
                    Next
                    If Not found Then
                        missingElement = New Element(element.Name, 0)
                        missingElement.ShowValue = False
                        mainSeries.Elements.Insert(insertIndex, missingElement)
                    End If
                Next
            Next
        End If
    End Sub

    Private Delegate Sub UpdateChartDataDelegate(ByVal seriesCollection As dotnetCHARTING.WinForms.SeriesCollection)
    ''' <summary>
    ''' Runs on the chart's thread. It applies new data only when the counts match
    ''' _seriesCollection; otherwise the new data is dropped and nothing is redrawn. Each
    ''' ChartSeries gets its new Series, but only non-empty ones are drawn. The timestamp,
    ''' annotations, limit bands and redraw follow, because each reads the new elements.
    ''' </summary>
    Private Sub UpdateChartData(ByVal newSeriesCollection As dotnetCHARTING.WinForms.SeriesCollection)
        Dim i As Integer
        Dim chartSeries As ChartSeries
        Dim series As Series

        i = 0
        If newSeriesCollection.Count = _seriesCollection.Count Then
            _chart.SeriesCollection.Clear()
            ' The Y axis is fitted before any series is added, using the new values.
            UpdateYAxis(newSeriesCollection, _chart)
            For Each series In newSeriesCollection
                chartSeries = _seriesCollection.Item(i)
                chartSeries.Series = series
                If series.Elements.Count > 0 Then
                    _chart.SeriesCollection.Add(series)
                End If
                i = i + 1
            Next

            SetLastQueryResult()
            ShowAnnotations()
            SetChartLimits()
            RefreshChart()
        End If

    End Sub

    ''' <summary>
    ''' With AutoY on, a gauge gets its axis minimum reset. Other types get a fresh automatic axis
    ''' when any value is negative; otherwise the minimum becomes the lowest value divided by 1.2,
    ''' for example 60 gives 50. With no elements, or a lowest value of 0, the minimum is 0. With
    ''' AutoY off a new Axis object replaces the old one every time.
    ''' </summary>
    Private Sub UpdateYAxis(ByVal targetSeriesCollection As dotnetCHARTING.WinForms.SeriesCollection, ByVal targetChart As dotnetCHARTING.WinForms.Chart)
        Dim minimum As Double
        Dim minimumFounded As Boolean
        Dim series As Series
        Dim element As Element

        If _autoY Then
            If ChartUtils.IsGaugeChartStyle(_chartType) Then
                targetChart.YAxis.Minimum = Nothing
            Else
                minimum = 0
                For Each series In targetSeriesCollection
                    For Each element In series.Elements
                        ' The first element always sets the minimum. The inner loop stops at a
                        ' negative value because that alone decides a fresh axis.
                        If Not minimumFounded OrElse element.YValue < minimum Then
                            minimumFounded = True
                            minimum = element.YValue
                        End If
                        If minimum < 0 Then Exit For
                    Next
                Next
                If minimum < 0 Then
                    targetChart.YAxis = New Axis
                Else
                    targetChart.YAxis.Minimum = minimum / 1.2
                End If
            End If
        Else
            targetChart.YAxis = New Axis
        End If
    End Sub

    ''' <summary>
    ''' Turns a data-object aggregation into one SQL statement, or returns Nothing when that cannot
    ''' be done. That happens for a virtual or external X or Y member, or a detail section with no X
    ''' member or with X inside the detail area. For a Sum over a plain header field, the text is
    ''' "SELECT H.k, SUM(H.v)", a new line, "FROM H", and a GROUP BY on H.k ordered by H.k.
    ''' </summary>
    Private Shared Function GetFreeQueryFromDataObjectInfo(ByVal dataObjectInfo As DataObjectInfo, ByVal section As EvmeVio.ISection, ByVal memberX As IMember, ByVal memberY As IMember) As FreeQueryInfo
        Dim joinClause, joinFromYToXClause, xValueField, yValueField, xLastLevelAlias, yLastLevelAlias, where As String

        If Not memberX Is Nothing Then
            If memberX.MemberType = MemberTypeEnum.mtVirtualField Then
                GetFreeQueryFromDataObjectInfo = Nothing
                Exit Function
            End If
            If IsExternalSection(memberX.Section) Then
                GetFreeQueryFromDataObjectInfo = Nothing
                Exit Function
            End If
        End If

        If Not memberY Is Nothing Then
            If memberY.MemberType = MemberTypeEnum.mtVirtualField Then
                GetFreeQueryFromDataObjectInfo = Nothing
                Exit Function
            End If
            If IsExternalSection(memberY.Section) Then
                GetFreeQueryFromDataObjectInfo = Nothing
                Exit Function
            End If
        End If


        'IF WORKING WITH ANY SPECIALIZATION (NEGETIVE TEST CONDITION)
        If dataObjectInfo.DetailSection <> "" Then
            If memberX Is Nothing Then
                'PIE / DONUT / GAUGE
                GetFreeQueryFromDataObjectInfo = Nothing
                Exit Function
            Else
                'WE ARE NOT WORKING ON SPECIALIZATIONS - WE HAVE TO CONTINUE
                If memberX.Section.Area = SectionArea.saDetail Then
                    GetFreeQueryFromDataObjectInfo = Nothing
                    Exit Function
                End If
            End If

        End If

        'PIECES OF SQL STATEMENT
        Dim criteria As String
        Dim [select] As String
        Dim relationWhere As String

        Dim detailSection As EvmeVio.ISection
        Dim mainSection As EvmeVio.ISection

        criteria = ""
        [select] = ""
        xValueField = ""
        yValueField = ""
        joinClause = ""
        joinFromYToXClause = ""
        xLastLevelAlias = ""
        yLastLevelAlias = ""
        relationWhere = ""

        'EXTRACT DATA FROM MEMBER X FIELD
        If Not memberX Is Nothing Then
            ' Subsection members add aliased comma joins. Their join conditions gather in
            ' relationWhere, and the member's field is then qualified with the deepest alias, or
            ' with its own section name when there is no chain.
            joinClause = GetSubSectionJoinClause(memberX, "X", xLastLevelAlias, relationWhere)
            If xLastLevelAlias = "" Then
                xLastLevelAlias = memberX.Section.Name
            End If
            ' Date members are wrapped in the database's null-replacement statement with '' so
            ' missing dates still group under an empty key.
            Select Case memberX.DataType
                Case DataTypeEnum.dtDate, DataTypeEnum.dtDateTime
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xLastLevelAlias & "." & memberX.SourceField, xLastLevelAlias & "." & memberX.SourceField, "''")
                Case Else
                    xValueField = xLastLevelAlias & "." & memberX.SourceField
            End Select
            ' Each split function builds a text key in the same shape as RetrieveDatePartValue,
            ' such as year/MM or MM/dd, so padding and sorting behave the same on both paths.
            Select Case dataObjectInfo.DateSplitFunction
                Case DateSplitFunction.None
                Case DateSplitFunction.Year
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xValueField, GetYearDatePart(xValueField), "''")
                Case DateSplitFunction.YearMonth
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xValueField, GetYearDatePart(xValueField) & GetDatePartSeparator() & GetMonthDatePart(xValueField), "''")
                Case DateSplitFunction.YearMonthDay
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xValueField, GetYearDatePart(xValueField) & GetDatePartSeparator() & GetMonthDatePart(xValueField) & GetDatePartSeparator() & GetDayDatePart(xValueField), "''")
                Case DateSplitFunction.YearQuarter
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xValueField, GetYearDatePart(xValueField) & GetDatePartSeparator() & GetQuarterDatePart(xValueField), "''")
                Case DateSplitFunction.YearWeek
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xValueField, GetYearDatePart(xValueField) & GetDatePartSeparator() & GetWeekDatePart(xValueField), "''")
                Case DateSplitFunction.Quarter
                    xValueField = GetQuarterDatePart(xValueField)
                Case DateSplitFunction.Month
                    xValueField = GetMonthDatePart(xValueField)
                Case DateSplitFunction.MonthDay
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xValueField, GetMonthDatePart(xValueField) & GetDatePartSeparator() & GetDayDatePart(xValueField), "''")
                Case DateSplitFunction.Week
                    xValueField = GetWeekDatePart(xValueField)
                Case DateSplitFunction.Day
                    xValueField = GetDayDatePart(xValueField)
                Case DateSplitFunction.Time
                    xValueField = Instances.Application.Database.GetReplaceNullStatement(xValueField, GetHourDatePart(xValueField) & GetTimePartSeparator() & GetMinuteDatePart(xValueField), "''")
                Case DateSplitFunction.Hour
                    xValueField = GetHourDatePart(xValueField)
            End Select
        End If
        'END EXTRACT DATA FROM MEMBER X FIELD

        If Not memberY Is Nothing Then
            joinFromYToXClause = GetSubSectionJoinClause(memberY, "Y", yLastLevelAlias, relationWhere)
            If yLastLevelAlias = "" Then
                yLastLevelAlias = memberY.Section.Name
            End If

            yValueField = yLastLevelAlias & "." & memberY.SourceField
        End If

        'MID OF SQL STATEMENT
        If dataObjectInfo.Criteria <> "" Then
            Dim keyA As Integer
            ' Any ORDER BY in the criteria is cut off, because the statement adds its own GROUP BY
            ' and ORDER BY. For example, "a=1 ORDER BY b" keeps "a=1 ", and criteria that start
            ' with ORDER BY become empty. The search ignores case.
            keyA = InStr(dataObjectInfo.Criteria, "ORDER BY ", CompareMethod.Text)
            If keyA > 0 Then
                If keyA = 1 Then
                    criteria = ""
                Else
                    criteria = Left(dataObjectInfo.Criteria, keyA - 1)
                End If
            Else
                criteria = dataObjectInfo.Criteria
            End If
        End If
        'END MID OF SQL STATEMENT

        Select Case dataObjectInfo.SummaryType
            Case SummaryType.Count
                If memberX Is Nothing Then
                    [select] = "SELECT COUNT(*)"
                Else
                    [select] = "SELECT " & xValueField & ", COUNT(*)"
                End If
            Case SummaryType.Sum, SummaryType.Average, SummaryType.Maximum, SummaryType.Minimum
                Dim summaryRuleIndicator As String
                summaryRuleIndicator = ""
                Select Case dataObjectInfo.SummaryType
                    Case SummaryType.Average
                        summaryRuleIndicator = "AVG"
                    Case SummaryType.Maximum
                        summaryRuleIndicator = "MAX"
                    Case SummaryType.Minimum
                        summaryRuleIndicator = "MIN"
                    Case SummaryType.Sum
                        summaryRuleIndicator = "SUM"
                End Select

                If memberX Is Nothing Then
                    [select] = "SELECT " & summaryRuleIndicator & "(" & yValueField & ")"
                Else
                    [select] = "SELECT " & xValueField & ", " & summaryRuleIndicator & "(" & yValueField & ")"
                End If

        End Select

        'BEGIN OF SQL STATEMENT
        [select] = [select] & Environment.NewLine & "FROM " & section.Name
        [select] = [select] & joinClause & joinFromYToXClause

        'IF PERFORMING RELATION MAIN SECTION WITH DETAILSECTION
        If dataObjectInfo.DetailSection <> "" Then
            ' The detail section joins as another comma table, with the condition that its
            ' relation field equals the header's ID field.
            detailSection = dataObjectInfo.DataObject.Sections.Item(dataObjectInfo.DetailSection)
            If Not detailSection Is Nothing Then
                mainSection = dataObjectInfo.DataObject.Sections.Header
                [select] = [select] & ", " & detailSection.Name
                If relationWhere <> "" Then relationWhere = relationWhere & " AND "
                relationWhere = relationWhere & detailSection.Name & "." & Instances.Application.BusinessObjectsUtils.GetDetailRelationFieldName(detailSection) & "=" & mainSection.Name & "." & Instances.Application.BusinessObjectsUtils.GetSectionIDName(mainSection)
            End If
        End If

        'IF RELATION WHERE IS NOT MPTY INSERT IT
        If relationWhere <> "" Then
            where = relationWhere
        End If

        'IF FILTER CTITERIA IS NOT EMPTY INSERT IT
        If criteria <> "" Then
            ' When join conditions exist, they and the criteria are each wrapped in parentheses
            ' and joined with AND, so an OR in the criteria cannot escape.
            If where = "" Then
                where = criteria
            Else
                where = "(" & relationWhere & ")" & Environment.NewLine & "AND" & Environment.NewLine & "(" & criteria & ")"
            End If
        End If

        'IF WHERE EXISTS ADD WHERE CLAUSE
        If where <> "" Then
            [select] = [select] & Environment.NewLine & "WHERE " & where
        End If

        'IF MEMBER X EXISTS ADD GROUP BY CLAUSE
        If Not memberX Is Nothing Then
            ' Grouping and ordering by the same X expression gives one row per key, already
            ' sorted.
            [select] = [select] & Environment.NewLine & "GROUP BY " & xValueField & " ORDER BY " & xValueField
        End If

        'END OF SQL STATEMENT
        GetFreeQueryFromDataObjectInfo = New FreeQueryInfo([select])
    End Function

    ''' <summary>
    ''' Returns a SQL fragment that concatenates the separator: " &amp; '/' &amp; " for Access and "
    ''' + '/' + " otherwise.
    ''' </summary>
    Private Shared Function GetDatePartSeparator() As String
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetDatePartSeparator = " & '" & DateSeparator & "' & "
        Else
            GetDatePartSeparator = " + '" & DateSeparator & "' + "
        End If
    End Function

    Private Shared Function GetTimePartSeparator() As String
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetTimePartSeparator = " & '" & TimeSeparator & "' & "
        Else
            GetTimePartSeparator = " + '" & TimeSeparator & "' + "
        End If
    End Function

    ''' <summary>
    ''' Date-part builders emit text for Access or for the other dialect. Month, week, day, hour and
    ''' minute are padded to two digits, for example 4 becomes 04, so text sorting follows time
    ''' order; year and quarter are not padded.
    ''' </summary>
    Private Shared Function GetYearDatePart(ByVal expr As String) As String
        'Returns the formatted year part of a Date
        'expr = A valid Date string/expression
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetYearDatePart = "DatePart(""yyyy"", " & expr & ")"
        Else
            GetYearDatePart = "Convert(VARCHAR(4), DatePart(""yyyy"", " & expr & "))"
        End If
    End Function

    Private Shared Function GetMonthDatePart(ByVal expr As String) As String
        'Returns the formatted month part of a Date
        'expr = A valid Date string/expression
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetMonthDatePart = "Format(DatePart(""m"", " & expr & "), ""00"")"
        Else
            GetMonthDatePart = "REPLICATE('0', 2-LEN(DatePart(""mm"", " & expr & "))) + CONVERT(VARCHAR(2), DatePart(""mm"", " & expr & "))"
        End If
    End Function

    Private Shared Function GetQuarterDatePart(ByVal expr As String) As String
        'Returns the formatted quarter part of a Date
        'expr = A valid Date string/expression
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetQuarterDatePart = "DatePart(""q"", " & expr & ")"
        Else
            GetQuarterDatePart = "CONVERT(VARCHAR(2), DatePart(""qq"", " & expr & "))"
        End If
    End Function
    Private Shared Function GetWeekDatePart(ByVal expr As String) As String
        'Returns the formatted week of year part of a Date
        'expr = A valid Date string/expression
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetWeekDatePart = "Format(DatePart(""ww"", " & expr & "), ""00"")"
        Else
            GetWeekDatePart = "REPLICATE('0', 2-LEN(DatePart(""ww"", " & expr & "))) + CONVERT(VARCHAR(2), DatePart(""ww"", " & expr & "))"
        End If
    End Function
    Private Shared Function GetDayDatePart(ByVal expr As String) As String
        'Returns the formatted day part of a Date
        'expr = A valid Date string/expression
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetDayDatePart = "Format(DatePart(""d"", " & expr & "), ""00"")"
        Else
            GetDayDatePart = "REPLICATE('0', 2-LEN(DatePart(""dd"", " & expr & "))) + CONVERT(VARCHAR(2), DatePart(""dd"", " & expr & "))"
        End If
    End Function
    Private Shared Function GetHourDatePart(ByVal expr As String) As String
        'Returns the formatted hour part of a Date
        'expr = A valid Date string/expression
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetHourDatePart = "Format(DatePart(""h"", " & expr & "), ""00"")"
        Else
            GetHourDatePart = "REPLICATE('0', 2-LEN(DatePart(""hh"", " & expr & "))) + CONVERT(VARCHAR(2), DatePart(""hh"", " & expr & "))"
        End If
    End Function
    Private Shared Function GetMinuteDatePart(ByVal expr As String) As String
        'Returns the formatted minute part of a Date
        'expr = A valid Date string/expression
        If Instances.Application.Database.DBMS = DBMSEnum.deAccess Then
            GetMinuteDatePart = "Format(DatePart(""n"", " & expr & "), ""00"")"
        Else
            GetMinuteDatePart = "REPLICATE('0', 2-LEN(DatePart(""mi"", " & expr & "))) + CONVERT(VARCHAR(2), DatePart(""mi"", " & expr & "))"
        End If
    End Function
    ''' <summary>
    ''' A section that is no data object of the company database (an external data object's) cannot
    ''' be joined to its tables in one statement.
    ''' </summary>
    Private Shared Function IsExternalSection(ByVal section As EvmeVio.ISection) As Boolean
        Return Instances.Application.BusinessObjectsUtils.GetDataObjectIDFromSectionName(section.Name) = ""
    End Function

    ''' <summary>
    ''' Follows RelationMember links from the member's section up to the root and reverses them, so
    ''' level 1 starts at the root. For a member in C reached as H to B to C, it returns ", B AS
    ''' X1B, C AS X2C" and adds the conditions H.field=X1B.id AND X1B.field=X2C.id. lastLevelAlias
    ''' becomes X2C. The X or Y prefix keeps aliases apart when both members cross the same
    ''' subsection, and where is shared with the caller.
    ''' </summary>
    Private Shared Function GetSubSectionJoinClause(ByVal member As EvmeVio.IMember, ByVal collationPrefix As String, ByRef lastLevelAlias As String, ByRef where As String) As String
        Dim analyzedMemberList As ArrayList
        Dim relationMember As IMember
        Dim relationMember1 As IMember
        Dim collationId As String
        Dim relationMemberSection As ISection
        Dim levelNum As Integer
        Dim fromSectionName As String
        Dim fromClause As String

        analyzedMemberList = New ArrayList

        collationId = ""
        fromClause = ""
        fromSectionName = ""
        relationMember1 = member.Section.RelationMember
        While Not relationMember1 Is Nothing
            analyzedMemberList.Insert(0, relationMember1)
            relationMember1 = relationMember1.Section.RelationMember
        End While
        For Each relationMember In analyzedMemberList
            levelNum += 1
            relationMemberSection = relationMember.SubSection

            If levelNum = 1 Then
                fromSectionName = relationMember.Section.Name
            End If

            'BUILDS SUBSECTION ID PREFIX
            collationId = collationPrefix & CStr(levelNum) & relationMemberSection.Name

            'VERIFY IF SOURCE MEMBER IS THE LAST IN THE MEMBER CHAIN AND KEEPS TRACK OF LAST LEVEL ALIAS
            If levelNum = analyzedMemberList.Count Then
                lastLevelAlias = collationId
            End If

            fromClause = fromClause & ", " & relationMemberSection.Name & " AS " & collationId
            If where <> "" Then where = where & " AND "
            where = where & fromSectionName & "." & relationMember.SourceField & "=" & collationId & "." & Instances.Application.BusinessObjectsUtils.GetSectionIDName(relationMemberSection)

            fromSectionName = collationId
        Next

        'END OF SQL STATEMENT
        GetSubSectionJoinClause = fromClause
    End Function

    ''' <summary>
    ''' Opens the section forward-only with the toolbar filters applied to the criteria. It walks
    ''' every record and sums, counts, or keeps the minimum or maximum per X key in list. For
    ''' Average it also fills countByKeyList with value counts; for example, values 4 and 6 under
    ''' key A give a total of 10 and a count of 2, later 5. Records whose Y lookup found no values
    ''' add nothing, not even their key. The result is always True.
    ''' </summary>
    Private Function RetrieveData(ByVal chartSeries As ChartSeries, ByVal dataObjectInfo As DataObjectInfo, ByVal section As EvmeVio.ISection, ByVal memberX As EvmeVio.IMember, ByVal memberY As EvmeVio.IMember, ByRef list As SortedList, ByRef countByKeyList As Hashtable) As Boolean
        Dim listIndexOfKey As Integer
        Dim key As String
        Dim dataSet As IDataSet
        Dim yValue As Double
        Dim valuesCount As Integer

        dataSet = CType(section, IDataSet)

        dataObjectInfo.LastDataUpdatedBy = Instances.Application.Security.CurrentUser.UserName
        dataSet.OpenObject(OpenModeEnum.omForwardOnly, FilterUtils.ParseFilters(_toolbar, chartSeries.Filters, Instances.Application.Utils.ParseDynamicString(dataObjectInfo.Criteria)), 0, "", 0) 'Criteria

        list = New SortedList
        If dataObjectInfo.SummaryType = SummaryType.Average Then countByKeyList = New Hashtable

        Do While Not dataSet.EOF
            If memberX Is Nothing Then
                key = ""
            Else
                ' A member whose related record is missing, so its data set is at EOF, groups
                ' under "".
                If memberX.Section.DataSet.EOF Then
                    key = ""
                Else
                    If memberX.DataType = EvmeVio.DataTypeEnum.dtDate OrElse memberX.DataType = EvmeVio.DataTypeEnum.dtDateTime Then
                        ' Date keys go through RetrieveDatePartValue, so records in the same
                        ' month, week and so on merge. Other members use their formatted display
                        ' value.
                        key = RetrieveDatePartValue(dataObjectInfo, CDate(memberX.Value.CurrentValue))
                    Else
                        key = CStr(memberX.Value.FormattedValue) & ""
                    End If
                End If
            End If

            listIndexOfKey = Tordezo.Common.Utils.GetSortedListIndexOfKey(key, list, True)

            yValue = RetrieveYData(dataObjectInfo, memberY, valuesCount)
            If valuesCount > 0 Then
                Select Case dataObjectInfo.SummaryType
                    Case SummaryType.Count
                        If listIndexOfKey = -1 Then
                            list.Add(key, yValue)
                        Else
                            ' For Count each record adds yValue 1, so a key seen three times ends
                            ' at 3.
                            list.SetByIndex(listIndexOfKey, CInt(list.GetByIndex(listIndexOfKey)) + yValue)
                        End If
                    Case SummaryType.Sum, SummaryType.Average
                        If listIndexOfKey = -1 Then
                            list.Add(key, yValue)
                        Else
                            list.SetByIndex(listIndexOfKey, CDbl(list.GetByIndex(listIndexOfKey)) + yValue)
                        End If
                        If dataObjectInfo.SummaryType = SummaryType.Average Then
                            If listIndexOfKey = -1 Then
                                countByKeyList.Add(key, valuesCount)
                            Else
                                countByKeyList.Item(key) = CInt(countByKeyList.Item(key)) + valuesCount
                            End If
                        End If
                    Case SummaryType.Minimum
                        If listIndexOfKey = -1 Then
                            list.Add(key, yValue)
                        Else
                            If yValue < CDbl(list.GetByIndex(listIndexOfKey)) Then list.SetByIndex(listIndexOfKey, yValue)
                        End If
                    Case SummaryType.Maximum
                        If listIndexOfKey = -1 Then
                            list.Add(key, yValue)
                        Else
                            If yValue > CDbl(list.GetByIndex(listIndexOfKey)) Then list.SetByIndex(listIndexOfKey, yValue)
                        End If

                End Select
            End If
            dataSet.MoveNext()
        Loop

        dataSet.CloseObject()

        RetrieveData = True
    End Function

    ''' <summary>
    ''' Builds the in-memory key for a date using the same shapes as the SQL path. For example,
    ''' YearMonth gives year/04 for an April date and Time gives 09:05. None uses CStr, which
    ''' follows the current culture, and an unknown split gives Nothing.
    ''' </summary>
    Private Shared Function RetrieveDatePartValue(ByVal dataObjectInfo As DataObjectInfo, ByVal value As Date) As String

        Select Case dataObjectInfo.DateSplitFunction
            Case DateSplitFunction.None
                RetrieveDatePartValue = CStr(value)
            Case DateSplitFunction.Year
                RetrieveDatePartValue = DatePart(Microsoft.VisualBasic.DateInterval.Year, value).ToString
            Case DateSplitFunction.YearQuarter
                RetrieveDatePartValue = DatePart(Microsoft.VisualBasic.DateInterval.Year, value).ToString & DateSeparator & DatePart(Microsoft.VisualBasic.DateInterval.Quarter, value).ToString
            Case DateSplitFunction.YearMonth
                RetrieveDatePartValue = DatePart(Microsoft.VisualBasic.DateInterval.Year, value).ToString & DateSeparator & Format(DatePart(Microsoft.VisualBasic.DateInterval.Month, value), "00")
            Case DateSplitFunction.YearMonthDay
                RetrieveDatePartValue = DatePart(Microsoft.VisualBasic.DateInterval.Year, value).ToString & DateSeparator & Format(DatePart(Microsoft.VisualBasic.DateInterval.Month, value), "00") & DateSeparator & Format(DatePart(Microsoft.VisualBasic.DateInterval.Day, value), "00")
            Case DateSplitFunction.YearWeek
                RetrieveDatePartValue = DatePart(Microsoft.VisualBasic.DateInterval.Year, value).ToString & DateSeparator & Format(DatePart(Microsoft.VisualBasic.DateInterval.WeekOfYear, value), "00")
            Case DateSplitFunction.Quarter
                RetrieveDatePartValue = DatePart(Microsoft.VisualBasic.DateInterval.Quarter, value).ToString
            Case DateSplitFunction.Month
                RetrieveDatePartValue = Format(DatePart(Microsoft.VisualBasic.DateInterval.Month, value), "00")
            Case DateSplitFunction.MonthDay
                RetrieveDatePartValue = Format(DatePart(Microsoft.VisualBasic.DateInterval.Month, value), "00") & DateSeparator & Format(DatePart(Microsoft.VisualBasic.DateInterval.Day, value), "00")
            Case DateSplitFunction.Week
                RetrieveDatePartValue = Format(DatePart(Microsoft.VisualBasic.DateInterval.WeekOfYear, value), "00")
            Case DateSplitFunction.Day
                RetrieveDatePartValue = Format(DatePart(Microsoft.VisualBasic.DateInterval.Day, value), "00")
            Case DateSplitFunction.Hour
                RetrieveDatePartValue = Format(DatePart(Microsoft.VisualBasic.DateInterval.Hour, value), "00")
            Case DateSplitFunction.Time
                RetrieveDatePartValue = Format(DatePart(Microsoft.VisualBasic.DateInterval.Hour, value), "00") & TimeSeparator & Format(DatePart(Microsoft.VisualBasic.DateInterval.Minute, value), "00")
            Case Else
                RetrieveDatePartValue = Nothing
        End Select

    End Function

    ''' <summary>
    ''' Count always gives value 1 with count 1. A member in a header-area section without a
    ''' relation member has its own data set walked to the end, combining every record into one
    ''' value: with values 3, 7 and 5, Maximum gives 7 with count 3. Any other member gives its
    ''' current value with count 1. A count of 0 tells RetrieveData to skip the record.
    ''' </summary>
    Private Shared Function RetrieveYData(ByVal dataObjectInfo As DataObjectInfo, ByVal member As EvmeVio.IMember, ByRef count As Integer) As Double
        Dim section As EvmeVio.IDataSet
        Dim value As Double
        Dim fieldValue As Double

        If dataObjectInfo.SummaryType = SummaryType.Count Then
            count = 1
            value = 1
        Else
            section = Nothing

            If member.Section.Area = SectionArea.saHeader AndAlso member.Section.RelationMember Is Nothing Then
                section = member.Section.DataSet
            End If

            If section Is Nothing Then
                count = 1
                value = CDbl(member.Value.CurrentValue)
            Else
                count = 0
                value = 0
                While Not section.EOF
                    count += 1
                    fieldValue = CDbl(member.Value.CurrentValue)

                    Select Case dataObjectInfo.SummaryType
                        Case SummaryType.Sum, SummaryType.Average
                            value = value + fieldValue
                        Case SummaryType.Maximum
                            If count = 1 OrElse fieldValue > value Then value = fieldValue
                        Case SummaryType.Minimum
                            If count = 1 OrElse fieldValue < value Then value = fieldValue
                    End Select
                    section.MoveNext()
                End While
            End If
        End If

        RetrieveYData = value
    End Function

    ''' <summary>
    ''' Inserts zero elements for periods missing between neighbours, assuming the elements are in
    ''' ascending order. Elements named "" are skipped. Only the Year, YearQuarter, YearMonth and
    ''' YearMonthDay splits are padded; for example, names 10 and 13 under Year gain 11 and 12.
    ''' Inserts go in before the current element and the index moves past them.
    ''' </summary>
    Private Shared Sub FillMissingPeriod(ByVal chartSeries As ChartSeries, ByVal series As Series)
        Dim dataObjectInfo As DataObjectInfo
        Dim element As Element
        Dim elements As ElementCollection = series.Elements
        Dim i As Integer

        'INIT CODE
        '================================
        dataObjectInfo = CType(chartSeries.DataSource, DataObjectInfo)
        i = 0

        If elements.Count = 0 Then
            Exit Sub
        End If

        Select Case dataObjectInfo.DateSplitFunction
            Case DateSplitFunction.Year
                Dim yearNum As Integer
                Dim yearCounter As Integer
                Dim missingYear As Integer

                While i < elements.Count
                    element = elements.Item(i)
                    If element.Name <> "" Then
                        yearNum = CInt(element.Name)

                        If yearCounter > 0 Then
                            For missingYear = yearCounter + 1 To yearNum - 1
                                elements.Insert(i, New Element(CStr(missingYear), 0))
                                i += 1
                            Next
                        End If
                        yearCounter = yearNum
                    End If
                    i += 1
                End While

            Case DateSplitFunction.YearQuarter
                Dim mainYear, secondYear As Integer
                Dim mainQuarter, secondQuarter As Integer
                Dim quarterYear As Integer
                Dim missingQuarter As Integer

                While i < elements.Count
                    element = elements.Item(i)
                    If element.Name <> "" Then
                        secondYear = FilterUtils.GetYearFromDatePart(element.Name)
                        secondQuarter = FilterUtils.GetQuarterFromDatePart(element.Name)
                        If mainYear > 0 Then
                            ' First the rest of the earlier element's year is filled, then whole
                            ' years between, then the start of the later year. For example, year/3
                            ' followed by the next year's /2 inserts year/4 and next year/1.
                            For missingQuarter = mainQuarter + 1 To CInt(IIf(secondYear > mainYear, 4, secondQuarter - 1))
                                elements.Insert(i, New Element(CStr(mainYear) & DateSeparator & CStr(missingQuarter), 0))
                                i += 1
                            Next
                            For quarterYear = mainYear + 1 To secondYear - 1
                                For missingQuarter = 1 To 4
                                    elements.Insert(i, New Element(CStr(quarterYear) & DateSeparator & CStr(missingQuarter), 0))
                                    i += 1
                                Next
                            Next
                            If secondYear > mainYear Then
                                For missingQuarter = 1 To secondQuarter - 1
                                    elements.Insert(i, New Element(CStr(secondYear) & DateSeparator & CStr(missingQuarter), 0))
                                    i += 1
                                Next
                            End If
                        End If
                        mainYear = secondYear
                        mainQuarter = secondQuarter
                    End If
                    i += 1
                End While

            Case DateSplitFunction.YearMonth
                Dim mainMonthYear, secondMonthYear As Integer
                Dim mainMonth, secondMonth As Integer
                Dim monthYear As Integer
                Dim missingMonth As Integer

                While i < elements.Count
                    element = elements.Item(i)
                    If element.Name <> "" Then
                        secondMonthYear = FilterUtils.GetYearFromDatePart(element.Name)
                        secondMonth = FilterUtils.GetMonthFromDatePart(element.Name)
                        If mainMonthYear > 0 Then
                            For missingMonth = mainMonth + 1 To CInt(IIf(secondMonthYear > mainMonthYear, 12, secondMonth - 1))
                                elements.Insert(i, New Element(CStr(mainMonthYear) & DateSeparator & Format(missingMonth, "00"), 0))
                                i += 1
                            Next
                            For monthYear = mainMonthYear + 1 To secondMonthYear - 1
                                For missingMonth = 1 To 12
                                    elements.Insert(i, New Element(CStr(monthYear) & DateSeparator & Format(missingMonth, "00"), 0))
                                    i += 1
                                Next
                            Next
                            If secondMonthYear > mainMonthYear Then
                                For missingMonth = 1 To secondMonth - 1
                                    elements.Insert(i, New Element(CStr(secondMonthYear) & DateSeparator & Format(missingMonth, "00"), 0))
                                    i += 1
                                Next
                            End If
                        End If
                        mainMonthYear = secondMonthYear
                        mainMonth = secondMonth
                    End If
                    i += 1
                End While

            Case DateSplitFunction.YearMonthDay
                Dim date1, date2 As Date
                Dim startDateOK As Boolean

                ' The first name may be "" when null dates sorted first, so the start date comes
                ' from the second element. The last element must parse as a date.
                If Not IsDate(elements.Item(0).Name) Then
                    If elements.Count > 1 Then
                        If IsDate(elements.Item(1).Name) Then
                            date1 = CDate(elements.Item(1).Name)
                            startDateOK = True
                        End If
                    End If
                Else
                    date1 = CDate(elements.Item(0).Name)
                    startDateOK = True
                End If

                If startDateOK Then
                    date2 = CDate(elements.Item(elements.Count - 1).Name)

                    'FILLING PART
                    Dim dateCurrent As Date
                    Dim dateStr As String
                    Dim currentElement As Element

                    dateCurrent = date1
                    ' Walks one day at a time up to the last date, appends each missing year/MM/dd
                    ' key, then sorts by X value so appended days move into place.
                    While dateCurrent < date2
                        dateCurrent = dateCurrent.AddDays(1)
                        dateStr = CStr(dateCurrent.Year) & DateSeparator & Format(dateCurrent.Month, "00") & DateSeparator & Format(dateCurrent.Day, "00")
                        currentElement = GetElementFromElementName(dateStr, elements)
                        If currentElement Is Nothing Then
                            elements.Add(New Element(dateStr, 0))
                        End If
                    End While
                    series.Sort(ElementValue.XValue, "ASC")
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Linear search ignoring case; returns the first element with that name, or Nothing.
    ''' </summary>
    Private Shared Function GetElementFromElementName(ByVal name As String, ByVal elements As ElementCollection) As Element
        Dim element As Element

        For Each element In elements
            If String.Compare(element.Name, name, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                Return element
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Compares the highest limit level now with the one captured before the refresh. A comparison
    ''' of 1 raises OnFalling then OnLimitChanged, and -1 raises OnRising then OnLimitChanged.
    ''' OnValueChanged is raised separately whenever the series value string differs, whether the
    ''' level changed or not.
    ''' </summary>
    Private Sub ProcessEventsActions(ByVal previousLimitLevel As LimitLevel, ByVal previousValuesData As String)
        Dim limitLevel As LimitLevel

        If Not _events Is Nothing AndAlso Utils.IsActionsAvailable() AndAlso _events.Count > 0 Then
            limitLevel = GetHigherLimitLevel()

            Select Case ChartUtils.CompareLimitLevel(limitLevel, previousLimitLevel)
                Case 1
                    RaiseChartEvent(ChartEvent.OnFalling)
                    RaiseChartEvent(ChartEvent.OnLimitChanged)
                Case -1
                    RaiseChartEvent(ChartEvent.OnRising)
                    RaiseChartEvent(ChartEvent.OnLimitChanged)
            End Select

            'IF THE LEVEL ISN'T CHANGED IE RISING OR FALLING
            ' THEN WE HAVE TO EXECUTE THE SAME VALUE EVERY TIME WE FIND THE VALUES CHANGED
            If GetEvent(ChartEvent.OnValueChanged) IsNot Nothing Then
                If _seriesCollection.ValuesData <> previousValuesData Then
                    RaiseChartEvent(ChartEvent.OnValueChanged)
                End If
            End If
        End If

    End Sub

    Private Function GetEvent(ByVal chartEvent As ChartEvent) As CEvent
        If _events Is Nothing Then
            GetEvent = Nothing
        Else
            ' Events are keyed by the enum's numeric value written as a string.
            GetEvent = _events.Item(CStr(CInt(chartEvent)))
        End If
    End Function

    ''' <summary>
    ''' Runs a defined event's actions, passing the element that hit the highest limit: its name,
    ''' its value, the limit range and the level. With no match, the name is "" and the numbers are
    ''' 0.
    ''' </summary>
    Private Sub RaiseChartEvent(ByVal chartEvent As ChartEvent)
        Dim actionEvent As CEvent


        actionEvent = GetEvent(chartEvent)
        If Not actionEvent Is Nothing Then
            'WE HAVE DEFINED ACTION NOW WE HAVE TO TEST IF REQUEST ACTION RISING FALLING OR NOT
            Dim xValue As String
            Dim yValue As Double
            Dim limitStart, limitEnd As Double
            Dim limitLevel As LimitLevel
            xValue = ""
            limitLevel = GetHigherLimitLevel(xValue, yValue, limitStart, limitEnd)

            actionEvent.Raise(New LormeVio.CProperties, Nothing, ChartUtils.GetEventParameters(xValue, yValue, limitStart, limitEnd, limitLevel))
        End If
    End Sub

#End Region

#Region "UI methods"

    ''' <summary>
    ''' Creates the chart if needed, puts it into the reusable container once, reconnects any
    ''' toolbar, then adds the container to the given parent. The result is always True.
    ''' </summary>
    Public Function Attach(ByVal container As Control) As Boolean
        If _chart Is Nothing Then CreateChart()

        If _controlContainer Is Nothing Then
            _controlContainer = New Control
            _controlContainer.TabStop = False
        End If
        If _chart.Parent Is Nothing Then _controlContainer.Controls.Add(_chart)

        If Not _toolbar Is Nothing Then
            AttachToolbar()
        End If

        container.Controls.Add(_controlContainer)
        Attach = True
    End Function

    ''' <summary>
    ''' Reapplies title, type, annotations and limits, and refits the Y axis to the data already
    ''' shown. With allowFiltersUpdate, the filter toolbar is rebuilt from the series criteria, or
    ''' deleted when no filters remain.
    ''' </summary>
    Function ApplySettings(ByVal allowFiltersUpdate As Boolean) As Boolean
        SetChartProperties()

        UpdateYAxis(_chart.SeriesCollection, _chart)

        If allowFiltersUpdate Then 'WE NEED TO REALIGN TOOLBAR COMMAND WITH SERIES OBJECT
            CreateFilters()
            If HasFilters() Then
                CreateToolbar()
            Else
                DeleteToolbar()
            End If
        End If

        ApplySettings = True
    End Function

    ''' <summary>
    ''' Copies this chart by writing it to XML and reading it into a new Chart, with data only when
    ''' getData is set. While drilled down, Serialize returns the snapshot, so the clone shows the
    ''' state before the drill-down. New IDs use the braced GUID format. Series are then
    ''' reinitialised with this chart's settings.
    ''' </summary>
    Function GetClone(Optional ByVal getData As Boolean = False, Optional ByVal previewMode As Boolean = False, Optional ByVal createNewID As Boolean = False) As Chart
        Dim clonedObject As New Chart
        Dim xmlDoc As New XmlDocument
        Dim dataSeries As ChartSeries

        clonedObject.PreviewMode = previewMode
        clonedObject.Deserialize(Serialize(xmlDoc.CreateElement("Chart"), getData))

        If createNewID Then
            clonedObject.ID = Guid.NewGuid.ToString("B")
            For Each dataSeries In clonedObject.SeriesCollection
                dataSeries.ID = Guid.NewGuid.ToString("B")
                InitSeries(dataSeries)
            Next
        End If

        GetClone = clonedObject
    End Function

    ''' <summary>
    ''' Applies an edited clone back to this chart. With the same chart style and the same sources
    ''' in the same order, only presentation is copied for each index and the data stays. Otherwise
    ''' the clone's series are taken over with their elements cleared, and dataChanged is set True.
    ''' The method never sets dataChanged to False, so the caller sets its starting value.
    ''' </summary>
    Sub CopyFromClone(ByVal chart As Chart, ByRef dataChanged As Boolean)
        Dim currentChartType As ChartType
        Dim csNew As ChartSeries
        Dim i As Integer
        Dim csOld As ChartSeries
        Dim csTemp As ChartSeries

        currentChartType = _chartType

        ' Series types and transparency are first adjusted to suit the new chart type, before
        ' anything is compared or copied.
        For Each csNew In chart.SeriesCollection
            csNew.SeriesType = ChartUtils.GetSeriesTypeModifier(csNew.SeriesType, chart.ChartType)
            csNew.TransparencyLevel = ChartUtils.GetSeriesTransparencyModifier(csNew.TransparencyLevel, chart.ChartType)
        Next

        With chart
            _chartType = chart.ChartType
            _title = chart.Title
            _shadingEffect = chart.ShadingEffect
            _displayAs3D = chart.DisplayAs3D
            _showLegend = chart.ShowLegend
            _showLegendValue = chart.ShowLegendValue
            _refreshInterval = chart.AutoRefreshInterval
            _tag = chart.Tag
            _autoY = chart.AutoY
            'BEGIN NEW PART ABOUT CHART LIMITS AND EVENTS
            '======================================
            If ChartUtils.ChartTypeAllowLimits(_chartType) Then
                ' The clone's limit and event objects are taken as they are, not copied. Chart
                ' types that do not allow them clear them.
                _limits = chart.Limits
            Else
                _limits.Clear()
            End If

            If ChartUtils.ChartTypeAllowEvents(_chartType) Then
                _events = chart.Events
            Else
                _events = Nothing
            End If
            'END NEW PART ABOUT CHART LIMITS AND EVENTS

            If ChartUtils.IsSameChartStyle(currentChartType, _chartType) Then
                'HERE I CHECK IF THE NEW CHART COLLECTION HAS THE SAME STRUCTURE AS THE OLD ONE
                '(IF BOTH OBJECT HAZE THE SAME DATA SOURCE)
                If CompareSeriesCollectionDataSource(chart.SeriesCollection) Then
                    'HERE NO DATA IS NEEDED AS CHARTSTYLES ARE THE SAME - IT IS A BRIDGE UPDATE
                    For Each csOld In chart.SeriesCollection
                        ' Pairing by index is valid only because CompareSeriesCollectionDataSource
                        ' has confirmed equal counts and matching sources at each position.
                        csTemp = _seriesCollection(i)
                        csTemp.SeriesType = csOld.SeriesType
                        csTemp.AllowDrilldown = csOld.AllowDrilldown
                        csTemp.Color = csOld.Color
                        csTemp.Title = csOld.Title
                        csTemp.TransparencyLevel = csOld.TransparencyLevel
                        csTemp.ShowValue = csOld.ShowValue
                        csTemp.UseTendency = csOld.UseTendency
                        csTemp.ShowMarker = csOld.ShowMarker
                        csTemp = Nothing
                        i = i + 1
                    Next
                Else
                    'DATA IS NEEDED AS DATASOURCE HAVE CHANGED
                    dataChanged = True
                    _seriesCollection = chart.SeriesCollection
                    For Each csTemp In _seriesCollection
                        csTemp.Series.Elements.Clear()
                    Next
                End If
            Else
                'NOT THE SAME CHARTTYPE DATA NEEDED
                _seriesCollection = chart.SeriesCollection
                For Each csOld In _seriesCollection
                    csOld.Series.Elements.Clear()

                    If csOld.DataSourceMode = DataBindingMode.DataObjectMode Then
                        ' A change of chart style can change whether X is used; gauges ignore it.
                        ' So the cached free-query choice is reset and rebuilt at the next fetch.
                        CType(csOld.DataSource, DataObjectInfo).UseFreeQuery = DynaTriStateBoolean.Unknown
                    End If
                Next
                dataChanged = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' True only when both collections have the same count and every source matches the source at
    ''' the same index, so reordered series count as changed.
    ''' </summary>
    Private Function CompareSeriesCollectionDataSource(ByVal chartSeriesCollection As ChartSeriesCollection) As Boolean
        Dim currentChartSeries As ChartSeries
        Dim inChartSeries As ChartSeries
        Dim i As Integer

        If chartSeriesCollection.Count = _seriesCollection.Count Then
            For Each inChartSeries In chartSeriesCollection
                currentChartSeries = _seriesCollection.Item(i)
                If Not currentChartSeries.DataSource.Compare(inChartSeries.DataSource) Then
                    CompareSeriesCollectionDataSource = False
                    Exit Function
                End If
                i = i + 1
            Next
            CompareSeriesCollectionDataSource = True
        Else
            CompareSeriesCollectionDataSource = False
        End If
    End Function

    Overloads Sub Export()
        Export("")
    End Sub

    ''' <summary>
    ''' An empty name opens a PNG save dialog; a cancelled dialog leaves the name empty and nothing
    ''' is written. A given name skips the dialog. Null-argument and GDI+ errors are shown to the
    ''' user.
    ''' </summary>
    Overloads Sub Export(ByVal fileName As String)
        Dim saveFileDialog As SaveFileDialog

        If fileName = "" Then
            saveFileDialog = New SaveFileDialog
            With saveFileDialog
                .CheckFileExists = False
                .CheckPathExists = True
                .Filter = "PNG files (*.png)|*.png"
                .FilterIndex = 0
                .Title = "Export Chart..."
                .ValidateNames = True
            End With
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                fileName = saveFileDialog.FileName
            End If
        End If

        If fileName <> "" Then
            Try
                ' Null-argument and GDI+ save errors are reported to the user in a message.
                Using bitmap As System.Drawing.Image = _chart.GetChartBitmap()
                    bitmap.Save(fileName)
                End Using
            Catch argumentNullException As ArgumentNullException
                MessageBox.Show(argumentNullException.Message, Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch e As Runtime.InteropServices.ExternalException
                MessageBox.Show(e.Message, Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Sub CopyImageToClipboard()
        Clipboard.SetImage(_chart.GetChartBitmap)
    End Sub

    ''' <summary>
    ''' Fills every series with sample values for previews. A gauge gets one element valued 1 plus
    ''' the series index. Other types get A to D valued 1, 2, 3, 2, raised by the index, so the
    ''' second series shows 2, 3, 4, 3.
    ''' </summary>
    Sub ShowPreviewData()
        Dim chartSeries As ChartSeries
        Dim i As Integer

        _chart.SeriesCollection.Clear()
        For Each chartSeries In _seriesCollection
            chartSeries.Series.Elements.Clear()
            If ChartUtils.IsGaugeChartStyle(_chartType) Then
                chartSeries.Series.Elements.Add(New Element("", 1 + i))
            Else
                With chartSeries.Series.Elements
                    .Add(New Element("A", 1 + i))
                    .Add(New Element("B", 2 + i))
                    .Add(New Element("C", 3 + i))
                    .Add(New Element("D", 2 + i))
                End With
            End If
            _chart.SeriesCollection.Add(chartSeries.Series)
            i = i + 1
        Next
        ShowAnnotations()
        UpdateYAxis(_chart.SeriesCollection, _chart)
    End Sub

    ''' <summary>
    ''' Builds the chart control with this indicator in Tag, a plain colour background, unclipped
    ''' gauges and no alternating grid bands. Highlight(False) repaints only when the indicator was
    ''' highlighted, clearing that state for the new control.
    ''' </summary>
    Private Function CreateChart() As Boolean
        _chart = New dotnetCHARTING.WinForms.Chart
        With _chart
            .Application = ChartLicense
            .Tag = Me
            .Background.Mode = BackgroundMode.Color
            .ClipGauges = False
            .Dock = DockStyle.Fill

            'DISABLES THE ALTERNATE GRID COLOR
            .YAxis.AlternateGridBackground.Color = Color.Transparent
            .XAxis.AlternateGridBackground.Color = Color.Transparent
        End With

        With _chart.DefaultSeries
            With .DefaultElement.SmartLabel
                .Color = Color.Black
                .Alignment = LabelAlignment.Near
                .PieLabelMode = PieLabelMode.Linear
                .DynamicPosition = True
                .DynamicDisplay = False
            End With
        End With
        Highlight(False)
    End Function

    ''' <summary>
    ''' Order matters: SetTitle and SetChartType set up series labels and the legend before
    ''' annotations and limit bands are drawn.
    ''' </summary>
    Private Sub SetChartProperties()
        SetTitle()
        SetChartType()
        ShowAnnotations()

        'ADDED NEW CODE FOR LIMITS REPRESENTATION
        SetChartLimits()
    End Sub

    Public Sub RefreshChart()
        _chart.RefreshChart()
    End Sub

    ''' <summary>
    ''' The chart title is the parsed title. When the setting is on, the title is not empty and this
    ''' is not a preview, the last query time is appended once it has been set. The retrieval time
    ''' is appended in the largest fitting unit, for example 850 as "(850 ms)", 4200 as "(4.2 s)"
    ''' and 90000 as "(1.5 m)". The no-data label uses the plain parsed title.
    ''' </summary>
    Sub SetTitle()
        Dim parsedTitle As String

        parsedTitle = Instances.Application.Utils.ParseDynamicString(Instances.Application.Languages.GetLangFromXML(_title), StringFormatEnum.sfDefault, Nothing, False, Nothing, True)
        If parsedTitle <> "" And CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardShowQueryResultTimeStamp)) AndAlso Not _previewMode Then
            If _lastQueryResultTimeStamp = DateTime.MinValue Then
                _chart.Title = parsedTitle
            Else
                _chart.Title = parsedTitle & " (" & _lastQueryResultTimeStamp.ToString.Trim & ")"
            End If
        Else
            _chart.Title = parsedTitle
        End If

        If _refreshTotalTime <> 0 Then
            If CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardShowDatabindingModeInfo)) AndAlso Not _previewMode Then
                Select Case _refreshTotalTime
                    Case Is < 1000
                        _chart.Title = _chart.Title & " (" & CStr(Math.Round(_refreshTotalTime, 2)) & " ms)"
                    Case Is < 60000
                        _chart.Title = _chart.Title & " (" & CStr(Math.Round(_refreshTotalTime / 1000, 2)) & " s)"
                    Case Else
                        _chart.Title = _chart.Title & " (" & CStr(Math.Round(_refreshTotalTime / 60000, 2)) & " m)"
                End Select

            End If
        End If

        _chart.NoDataLabel.Text = parsedTitle & " (" & Instances.Resources.GetText(Lang.NoData, "Common") & ")"

        SetTitleColor()

        If _mode = ChartMode.DataGrid Then _dataGrid.SetTitle()
    End Sub

    ''' <summary>
    ''' With the data-binding info setting on, the title colour shows how series get their data,
    ''' checked in this order. Red means a data-object series fell back to record-by-record reading.
    ''' Black means a free-query series exists. Green means generated SQL is in use. Blue covers the
    ''' rest, such as all still Unknown or no series. Otherwise the title stays black.
    ''' </summary>
    Private Sub SetTitleColor()
        If CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardShowDatabindingModeInfo)) AndAlso Not _previewMode Then
            Dim cs As ChartSeries
            Dim freeQuery As Boolean
            Dim objectBuiltin As Boolean
            Dim freeQueryCustom As Boolean
            For Each cs In _seriesCollection
                If cs.DataSourceMode = DataBindingMode.DataObjectMode Then
                    Select Case CType(cs.DataSource, DataObjectInfo).UseFreeQuery
                        Case DynaTriStateBoolean.No
                            freeQueryCustom = True
                        Case DynaTriStateBoolean.Yes
                            freeQuery = True
                    End Select
                Else
                    objectBuiltin = True
                End If
            Next

            Select Case True
                Case freeQueryCustom
                    _chart.TitleBox.Label.Color = Color.Red
                Case objectBuiltin
                    _chart.TitleBox.Label.Color = Color.Black
                Case freeQuery
                    _chart.TitleBox.Label.Color = Color.Green
                Case Else
                    _chart.TitleBox.Label.Color = Color.Blue
            End Select
        Else
            _chart.TitleBox.Label.Color = Color.Black
        End If

        _chart.NoDataLabel.Color = SystemColors.ControlText

    End Sub

    Private Sub SetLastQueryResult()
        _lastQueryResultTimeStamp = Now
        SetTitle()
    End Sub

    ''' <summary>
    ''' Maps the dashboard type to the library type; the horizontal and vertical gauges are drawn as
    ''' combo charts. The legend is rebuilt, and 3D and shading are assigned only when they differ
    ''' from the control's current values. The plain Gauge gets 10-wide tick lines with triangle
    ''' caps; every other type gets thin plain ticks.
    ''' </summary>
    Private Sub SetChartType()
        Select Case _chartType
            Case Tordezo.Dashboard.ChartType.HistogramVertical
                _chart.Type = dotnetCHARTING.WinForms.ChartType.Combo
            Case Tordezo.Dashboard.ChartType.HistogramHorizontal
                _chart.Type = dotnetCHARTING.WinForms.ChartType.ComboHorizontal
            Case Tordezo.Dashboard.ChartType.Donut
                _chart.Type = dotnetCHARTING.WinForms.ChartType.Donut
            Case Tordezo.Dashboard.ChartType.Pie
                _chart.Type = dotnetCHARTING.WinForms.ChartType.Pie
            Case Tordezo.Dashboard.ChartType.Gauge
                _chart.Type = dotnetCHARTING.WinForms.ChartType.Gauges
            Case Tordezo.Dashboard.ChartType.GaugeHorizontal
                _chart.Type = dotnetCHARTING.WinForms.ChartType.ComboHorizontal
            Case Tordezo.Dashboard.ChartType.GaugeVertical
                _chart.Type = dotnetCHARTING.WinForms.ChartType.Combo
        End Select
        InitLegendBox()

        Dim series As ChartSeries
        For Each series In _seriesCollection
            InitSeries(series)
        Next

        If _chart.Use3D <> _displayAs3D Then _chart.Use3D = _displayAs3D
        If _shadingEffect <> _chart.ShadingEffect Then
            If _shadingEffect Then
                _chart.ShadingEffect = True
                _chart.ShadingEffectMode = ShadingEffectMode.Four
            Else
                _chart.ShadingEffect = False
                _chart.ShadingEffectMode = ShadingEffectMode.One
            End If
        End If

        If _chartType = Tordezo.Dashboard.ChartType.Gauge Then
            With _chart.YAxis.DefaultTick
                .Line.Width = 10
                .Line.EndCap = Drawing2D.LineCap.Triangle
            End With
        Else
            With _chart.YAxis.DefaultTick
                .Line.Width = 1
                .Line.EndCap = Drawing2D.LineCap.NoAnchor
            End With
        End If
    End Sub

    ''' <summary>
    ''' A new LegendBox replaces the old one each time, so only its depth and visibility survive.
    ''' </summary>
    Private Sub InitLegendBox()
        _chart.LegendBox = New LegendBox

        With _chart.LegendBox
            .Shadow.Depth = 10
            .Visible = _showLegend
        End With

    End Sub

    ''' <summary>
    ''' The display mask comes from the Y member's type and output format for data objects. Free
    ''' queries and anything else are treated as numeric, the latter with no format.
    ''' </summary>
    Private Shared Function GetSeriesMask(ByVal chartSeries As ChartSeries) As String
        Dim dataObjectInfo As DataObjectInfo
        Dim freeQueryInfo As FreeQueryInfo

        Select Case chartSeries.DataSourceMode
            Case DataBindingMode.DataObjectMode
                dataObjectInfo = CType(chartSeries.DataSource, DataObjectInfo)
                GetSeriesMask = Utils.Mask(dataObjectInfo.MemberYDataType, dataObjectInfo.MemberYOutputFormat)
            Case DataBindingMode.FreeQueryMode
                freeQueryInfo = CType(chartSeries.DataSource, FreeQueryInfo)
                GetSeriesMask = Utils.Mask(EvmeVio.DataTypeEnum.dtNumeric, freeQueryInfo.OutputFormat)
            Case Else
                GetSeriesMask = Utils.Mask(EvmeVio.DataTypeEnum.dtNumeric, "")
        End Select
    End Function

    Friend Sub InitSeries(ByVal chartSeries As ChartSeries)
        InitSeries(chartSeries, chartSeries.Series)
    End Sub

    ''' <summary>
    ''' Sets a library series' look from its ChartSeries. The name shows only with several series or
    ''' a visible legend. The series ID goes into every element so clicks can be mapped back.
    ''' Tooltips and labels depend on preview mode, gauge style and series count. Pie and donut
    ''' always label the percentage, the plain Gauge hides values, and other types follow ShowValue.
    ''' </summary>
    Private Sub InitSeries(ByVal chartSeries As ChartSeries, ByVal series As Series)
        Dim mask As String
        mask = GetSeriesMask(chartSeries)

        With series
            Select Case chartSeries.SeriesType
                Case SeriesType.Column
                    .Type = dotnetCHARTING.WinForms.SeriesType.Column
                Case SeriesType.Cylinder
                    .Type = dotnetCHARTING.WinForms.SeriesType.Cylinder
                Case SeriesType.Line
                    .Type = dotnetCHARTING.WinForms.SeriesType.Line
                Case SeriesType.Marker
                    .Type = dotnetCHARTING.WinForms.SeriesType.Marker
                Case SeriesType.Spline
                    .Type = dotnetCHARTING.WinForms.SeriesType.Spline
            End Select

            If _seriesCollection.Count > 1 Or _showLegend Then
                .Name = chartSeries.ParsedTitle
            Else
                .Name = ""
            End If

            .Background.Color = Color.White

            If _showLegendValue Then
                .LegendEntry.Value = "<%Value," & mask & ">  "
            Else
                .LegendEntry.Value = ""
            End If

            With .DefaultElement
                .CustomAttributes.Clear()
                ' GetSeriesFromElement reads this ID on hover and click to find the ChartSeries
                ' behind an element.
                .CustomAttributes.Add("ID", chartSeries.ID)

                .Color = chartSeries.Color
                .Transparency = chartSeries.TransparencyLevel
                .ForceMarker = False

                If _previewMode Then
                    .ToolTip = ""
                ElseIf ChartUtils.IsGaugeChartStyle(_chartType) Then
                    .ToolTip = "<%Value," & mask & ">"
                ElseIf _seriesCollection.Count = 1 Then
                    .ToolTip = "%Name (<%Value," & mask & ">)"
                Else
                    .ToolTip = Instances.Resources.GetText(Lang.Series, "Common") & " %SeriesName: %Name (<%Value," & mask & ">)"
                End If


                Select Case chartSeries.SeriesType
                    Case SeriesType.Line, SeriesType.Spline
                        If chartSeries.ShowMarker Then
                            .Marker.Type = ElementMarkerType.Square
                        Else
                            .Marker.Type = ElementMarkerType.None
                        End If
                    Case SeriesType.Marker
                        .Marker.Type = ElementMarkerType.Cross
                    Case Else
                        .Marker.Type = ElementMarkerType.None
                End Select

                Select Case _chartType
                    Case Tordezo.Dashboard.ChartType.Pie, Tordezo.Dashboard.ChartType.Donut
                        .ShowValue = True
                        If chartSeries.ShowValue Then
                            .SmartLabel.Text = "%Name (<%Value," & mask & ">, %PercentOfTotal)"
                        Else
                            .SmartLabel.Text = "%Name (%PercentOfTotal)"
                        End If
                    Case Tordezo.Dashboard.ChartType.Gauge
                        .ShowValue = False
                        .SmartLabel.Text = ""
                    Case Else
                        .ShowValue = chartSeries.ShowValue
                        .SmartLabel.Text = "<%Value," & mask & ">"
                End Select

            End With
        End With
    End Sub

    ''' <summary>
    ''' Only the plain Gauge type gets annotations: one per series that has ShowValue and exactly
    ''' one element. With tendency on, a nonzero difference from the previous value is added in
    ''' brackets, for example 42 after 40 shows "42 (2)" in the series mask.
    ''' </summary>
    Private Sub ShowAnnotations()
        Dim series As ChartSeries
        Dim annotation As Annotation
        Dim element As Element
        Dim stringBuilder As StringBuilder
        Dim yValueDiff As Double

        _chart.Annotations.Clear()
        If _chartType = Tordezo.Dashboard.ChartType.Gauge Then
            For Each series In _seriesCollection
                If Not series.ShowValue OrElse series.Series.Elements.Count <> 1 Then Continue For
                element = series.Series.Elements.Item(0)

                stringBuilder = New StringBuilder
                stringBuilder.Append(Format(element.YValue, GetSeriesMask(series)))
                If series.UseTendency Then
                    yValueDiff = CDbl(element.CustomAttributes.Item("ValueDiff"))
                    If yValueDiff <> 0 Then
                        stringBuilder.Append(" (" & Format(yValueDiff, GetSeriesMask(series)) & ")")
                    End If
                End If

                annotation = New Annotation(stringBuilder.ToString())

                annotation.DynamicSize = False
                annotation.DataSource = element
                _chart.Annotations.Add(annotation)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the ChartSeries whose ID matches the element's ID attribute, or Nothing.
    ''' </summary>
    Private Function GetSeriesFromElement(ByVal element As Element) As ChartSeries
        Dim cs As ChartSeries
        For Each cs In _seriesCollection
            If element.CustomAttributes.Item("ID").ToString = cs.ID Then
                Return cs
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' With a previous value, the gauge's default element turns green when the value rose, red when
    ''' it fell, and keeps the series colour when it is equal. The difference, such as 2 for 40 to
    ''' 42, is stored on the single element for ShowAnnotations; without a previous value the
    ''' difference is 0.
    ''' </summary>
    Private Shared Sub SetGaugeElementTrentInfo(ByVal series As Series, ByVal hasPreviousValue As Boolean, ByVal previousValue As Double, ByVal value As Double, ByVal seriesColor As Color)
        Dim currentValueDifference As Double
        If hasPreviousValue Then
            Select Case True
                Case value = previousValue
                    series.DefaultElement.Color = seriesColor
                Case value > previousValue
                    series.DefaultElement.Color = Color.Green
                Case Else
                    series.DefaultElement.Color = Color.Red
            End Select
            currentValueDifference = value - previousValue
        Else
            series.DefaultElement.Color = seriesColor
            currentValueDifference = 0
        End If
        If series.Elements.Count = 1 Then
            series.Elements.Item(0).CustomAttributes.Add("ValueDiff", currentValueDifference)
        End If
    End Sub

    ''' <summary>
    ''' Shown on Ctrl plus right-click: for each series, the SQL it runs after dynamic-string
    ''' parsing, or a note when no SQL applies. For data-object series this is the statement
    ''' generated so far, which is Nothing until a fetch has built one.
    ''' </summary>
    Private Sub ShowQueryInfo()
        Dim chartSeries As ChartSeries
        Dim freeQueryInfo As FreeQueryInfo

        freeQueryInfo = Nothing
        Dim message As New StringBuilder

        For Each chartSeries In _seriesCollection
            Select Case chartSeries.DataSourceMode
                Case DataBindingMode.DataObjectMode
                    freeQueryInfo = CType(chartSeries.DataSource, DataObjectInfo).FreeQuery
                Case DataBindingMode.FreeQueryMode
                    freeQueryInfo = CType(chartSeries.DataSource, FreeQueryInfo)
            End Select

            If message.Length <> 0 Then message.Append(Environment.NewLine & Environment.NewLine)
            message.Append("Series: " & chartSeries.ParsedTitle & Environment.NewLine)
            If freeQueryInfo Is Nothing Then
                message.Append("Cannot be optimized with a query")
            Else
                message.Append(Instances.Application.Utils.ParseDynamicString(freeQueryInfo.Query))
            End If
        Next

        If message.Length <> 0 Then MessageBox.Show(message.ToString, Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.None)

    End Sub

    ''' <summary>
    ''' Each limit becomes a coloured band from its start to its end value, with no legend entry.
    ''' Horizontal histograms and horizontal gauges put the bands on the X axis, where their values
    ''' run. In preview, or when limits are unavailable, the existing markers are left untouched.
    ''' </summary>
    Private Sub SetChartLimits()
        Dim limit As ChartLimit

        If Not _previewMode AndAlso Utils.IsLimitsAvailable() Then
            _chart.YAxis.Markers.Clear()
            _chart.XAxis.Markers.Clear()

            For Each limit In _limits
                Dim backgroundColor As Background
                Dim axisMarker As AxisMarker
                backgroundColor = New Background(ChartUtils.GetColorFromLimitLevel(limit.Level))
                axisMarker = New AxisMarker("", backgroundColor, limit.LimitStart, limit.LimitEnd)
                axisMarker.LegendEntry.Visible = False
                Select Case _chartType
                    Case Tordezo.Dashboard.ChartType.HistogramHorizontal, Tordezo.Dashboard.ChartType.GaugeHorizontal
                        _chart.XAxis.Markers.Add(axisMarker)
                    Case Else
                        _chart.YAxis.Markers.Add(axisMarker)
                End Select
            Next
        End If

    End Sub

    Public Function GetHigherLimitLevel() As LimitLevel
        Return GetHigherLimitLevel("", 0, 0, 0)
    End Function

    'DATA INTERROGATION FUNCTIONS
    '=================================
    Public Function GetHigherLimitLevel(ByRef xValue As String, ByRef yValue As Double, ByRef limitStart As Double, ByRef limitEnd As Double) As LimitLevel
        Dim limitLevel As LimitLevel
        Dim chartSeries As ChartSeries
        Dim element As Element
        Dim limit As ChartLimit

        'LIMIT DEFINED
        If Not _limits Is Nothing AndAlso _limits.Count > 0 Then

            'FOR EACH SERIES
            For Each chartSeries In _seriesCollection

                'FOR EACH VALUE IN SERIES
                For Each element In chartSeries.Series.Elements

                    'FOR EACH LIMITS
                    For Each limit In _limits

                        'IF VALUE IN LIMIT RANGE AND HIGHER LEVEL OF CURRENT ONE
                        If element.YValue >= limit.LimitStart And element.YValue <= limit.LimitEnd AndAlso ChartUtils.CompareLimitLevel(limit.Level, limitLevel) = 1 Then
                            xValue = element.Name
                            yValue = element.YValue
                            limitLevel = limit.Level
                            limitStart = limit.LimitStart
                            limitEnd = limit.LimitEnd
                        End If
                    Next

                Next
            Next
        End If
        Return limitLevel
    End Function

    Private Shared Function GetDrillDownMode() As DashboardDrillDownModeEnum
        Return Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardDrillDownMode)
    End Function

    ''' <summary>
    ''' The system-manager drill-down is used only in that mode when a form ID exists. For data
    ''' objects, chart drill-down must also not apply and the X member must be a plain header field.
    ''' Otherwise the modal setting or a held Ctrl opens a dialog, unless this chart is already in
    ''' one. Everything else drills in place.
    ''' </summary>
    Private Sub Chartdrilldown(ByVal element As dotnetCHARTING.WinForms.Element, ByVal chartSeries As ChartSeries)
        Dim allowDataObjectDrilldown As Boolean
        Select Case GetDrillDownMode()
            Case DashboardDrillDownModeEnum.dddmSystemManager
                Dim dataObjectInfo As DataObjectInfo

                Select Case chartSeries.DataSourceMode
                    Case DataBindingMode.DataObjectMode
                        dataObjectInfo = CType(chartSeries.DataSource, DataObjectInfo)
                        If Not AllowChartDrillDownMode(dataObjectInfo) And AllowDrillToSystemManager(dataObjectInfo) Then
                            allowDataObjectDrilldown = dataObjectInfo.FormID <> ""
                        End If
                    Case DataBindingMode.FreeQueryMode
                        allowDataObjectDrilldown = CType(chartSeries.DataSource, FreeQueryInfo).FormID <> ""
                End Select
        End Select

        If allowDataObjectDrilldown Then
            DrilldownSystemManager(element, chartSeries)
        ElseIf (CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardModalDrillDown)) Or Instances.Application.Utils.UtilsObject.KeyControlIsDown) And Not IsModalHost() Then
            DrilldownModal(element, chartSeries)
        Else
            DrilldownModeless(element, chartSeries)
        End If
    End Sub

    ''' <summary>
    ''' The grid is attached to no parent and serves only to load data and open the system manager.
    ''' </summary>
    Private Sub DrilldownSystemManager(ByVal element As Element, ByVal chartSeries As ChartSeries)
        Dim dataGrid As DataGrid
        dataGrid = New DataGrid
        dataGrid.Attach(Nothing)
        SetDrillDownInfo(element, chartSeries, dataGrid, False)

        If dataGrid.RefreshData Then
            dataGrid.DrilldownSystemManager(False)
        End If
    End Sub

    ''' <summary>
    ''' Opens a dialog with the drill-down. Data-object gauges with an X member get a clone redrawn
    ''' as a single-series vertical histogram without limits, events or title. Other series get a
    ''' grid. The dialog is modal and is disposed when closed.
    ''' </summary>
    Private Sub DrilldownModal(ByVal element As Element, ByVal chartSeries As ChartSeries)
        Dim modalHost As IndicatorHost
        Dim drilldownChart As Chart
        Dim dataGrid As DataGrid
        Dim series As ChartSeries
        Dim sourceFilter As Filter
        Dim filterIndex As Integer
        Dim targetFilterIndex As Integer
        Dim sourceToolbarCommand As UICommand
        Dim targetToolbarCommand As UICommand

        Cursor.Current = Cursors.WaitCursor
        modalHost = New IndicatorHost
        modalHost.Text = chartSeries.ParsedTitle


        If chartSeries.DataSourceMode = DataBindingMode.DataObjectMode AndAlso AllowChartDrillDownMode(CType(chartSeries.DataSource, DataObjectInfo)) Then
            drilldownChart = GetClone()
            drilldownChart.ChartType = Tordezo.Dashboard.ChartType.HistogramVertical
            drilldownChart.Limits.Clear()
            drilldownChart.Events = Nothing
            drilldownChart.Title = ""
            series = Nothing
            For Each series In drilldownChart.SeriesCollection
                ' The clone keeps the same series IDs, so the clicked series is found by ID.
                If series.ID = chartSeries.ID Then Exit For
            Next
            drilldownChart.SeriesCollection.Clear()
            drilldownChart.SeriesCollection.Add(series)
            drilldownChart.ApplySettings(True)

            ' Filter values are copied by position: the n-th filter command of this series here
            ' goes to the n-th filter command in the clone, whose toolbar now holds only that
            ' series' filters.
            If Not _toolbar Is Nothing Then
                For Each sourceToolbarCommand In _toolbar.Commands
                    If TypeOf sourceToolbarCommand.Tag Is Filter Then
                        sourceFilter = CType(sourceToolbarCommand.Tag, Filter)
                        If FilterUtils.GetFilterSeries(sourceFilter, _seriesCollection) Is chartSeries Then
                            targetFilterIndex = targetFilterIndex + 1
                            filterIndex = 0
                            For Each targetToolbarCommand In drilldownChart.ToolBar.Commands
                                If TypeOf targetToolbarCommand.Tag Is Filter Then
                                    filterIndex = filterIndex + 1
                                    If filterIndex = targetFilterIndex Then
                                        targetToolbarCommand.ControlValue = sourceToolbarCommand.ControlValue
                                        targetToolbarCommand.Description = sourceToolbarCommand.Description
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Gauges ignore the X member, so a statement cached for the gauge has no grouping;
            ' resetting it makes the histogram build a grouped one.
            CType(series.DataSource, DataObjectInfo).UseFreeQuery = DynaTriStateBoolean.Unknown
            drilldownChart.RefreshData()

            drilldownChart.Attach(modalHost)
            drilldownChart.Control.Parent.Dock = DockStyle.Fill
            modalHost.AttachChart(drilldownChart)
        Else
            dataGrid = New DataGrid
            dataGrid.ID = _id
            dataGrid.Attach(modalHost)
            dataGrid.Control.Dock = DockStyle.Fill
            If SetDrillDownInfo(element, chartSeries, dataGrid, False) Then
                dataGrid.RefreshData()
            End If
            modalHost.AttachDataGrid(dataGrid)
        End If
        Cursor.Current = Cursors.Default
        modalHost.ShowDialog()
        modalHost.Dispose()
    End Sub

    ''' <summary>
    ''' Drills inside this indicator. The chart path saves a snapshot, then shows only the clicked
    ''' series as a vertical histogram, with no limits or events and other series' filter commands
    ''' hidden, and refetches. The grid path swaps in a grid for the clicked element; its title is
    ''' set only outside a modal host.
    ''' </summary>
    Private Sub DrilldownModeless(ByVal element As Element, ByVal chartSeries As ChartSeries)
        Cursor.Current = Cursors.WaitCursor
        If chartSeries.DataSourceMode = DataBindingMode.DataObjectMode AndAlso AllowChartDrillDownMode(CType(chartSeries.DataSource, DataObjectInfo)) Then
            _initialChart = Serialize(ChartUtils.CreateChartElement())
            _chartType = Tordezo.Dashboard.ChartType.HistogramVertical
            _limits = New ChartLimitsCollection

            _events = Nothing
            _seriesCollection = New ChartSeriesCollection
            _seriesCollection.Add(chartSeries)
            SetChartProperties()
            If Not _toolbar Is Nothing Then FilterUtils.HideOthersSeriesCommands(ToolBar, chartSeries, _seriesCollection)

            CType(chartSeries.DataSource, DataObjectInfo).UseFreeQuery = DynaTriStateBoolean.Unknown
            RefreshData()
        Else
            ShowDataGrid()
            If SetDrillDownInfo(element, chartSeries, _dataGrid, Not IsModalHost()) Then
                If Not _toolbar Is Nothing Then FilterUtils.HideOthersSeriesCommands(ToolBar, chartSeries, _seriesCollection)
                _dataGrid.RefreshData()
            End If
        End If
        _drilldownLevel += 1
        RaiseEvent ChartDrilldownLevelChanged(Me)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does nothing and returns False at level 0. With no grid shown, the snapshot is restored,
    ''' cleared and refetched. With a grid, the chart comes back, and DoRefreshData is raised if the
    ''' grid had been refreshed. Hidden filter commands return when leaving level 1.
    ''' </summary>
    Public Function DrilldownBack() As Boolean
        If _drilldownLevel = 0 Then Exit Function

        If _dataGrid Is Nothing Then
            Deserialize(_initialChart, True)
            _initialChart = Nothing

            RefreshData()
        Else
            ShowChart()
            If _dataGridDataRefreshed Then
                _dataGridDataRefreshed = False
                RaiseEvent DoRefreshData(Me)
            End If
        End If
        'SHOW FILTERS MENU COMMAND FOR ALL SERIES COMMANDS
        If Not _toolbar Is Nothing And _drilldownLevel = 1 Then FilterUtils.RestoreOthersSeriesCommand(_toolbar)
        _drilldownLevel = _drilldownLevel - 1
        RaiseEvent ChartDrilldownLevelChanged(Me)
        DrilldownBack = True
    End Function

    ''' <summary>
    ''' Needs _controlContainer, so it is meaningful only after Attach.
    ''' </summary>
    Private Function IsModalHost() As Boolean
        Return TypeOf _controlContainer.Parent Is IndicatorHost
    End Function

    ''' <summary>
    ''' Only a gauge with an X member drills into a chart; holding Shift forces a grid instead.
    ''' Every other case returns False.
    ''' </summary>
    Private Function AllowChartDrillDownMode(ByVal dataSource As DataObjectInfo) As Boolean
        If ChartUtils.IsGaugeChartStyle(_chartType) AndAlso dataSource.MemberX <> "" AndAlso Not Instances.Application.Utils.UtilsObject.KeyShiftIsDown Then
            'as default we show chart on gauges and gautes are unitary
            Return True
        End If
    End Function

    ''' <summary>
    ''' A virtual X member, or one inside a related subsection, cannot go to the system manager. No
    ''' X member, or an X name that is not found, allows it.
    ''' </summary>
    Private Function AllowDrillToSystemManager(ByVal dataSource As DataObjectInfo) As Boolean
        Dim dataObject As CDataObject
        Dim section As ISection
        Dim member As IMember

        If dataSource.MemberX <> "" Then
            dataObject = dataSource.DataObject

            section = dataObject.Sections.Header
            member = Instances.Application.BusinessObjectsUtils.GetMember(section, dataSource.MemberX)
            If Not member Is Nothing AndAlso (member.MemberType = MemberTypeEnum.mtVirtualField Or Not member.Section.RelationMember Is Nothing) Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The series flag must be on, and free-query series also need a data object ID to open
    ''' records. Other modes return False.
    ''' </summary>
    Private Shared Function AllowDrillDown(ByVal chartSeries As ChartSeries) As Boolean
        Dim freeQuery As FreeQueryInfo
        If chartSeries.AllowDrilldown Then
            Select Case chartSeries.DataSourceMode
                Case DataBindingMode.DataObjectMode
                    Return True
                Case DataBindingMode.FreeQueryMode
                    freeQuery = CType(chartSeries.DataSource, FreeQueryInfo)
                    Return freeQuery.DataObjectID <> ""
            End Select
        End If
    End Function

    Private Sub CreateDataGrid()
        _dataGrid = New DataGrid
        _dataGrid.ID = _id
    End Sub

    Private Sub AttachDataGrid()
        With _dataGrid
            .Attach(_controlContainer)
            .Control.Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub DetachDataGrid()
        _dataGrid.Detach()
        _controlContainer.Controls.Remove(_dataGrid.Control)
        _dataGrid = Nothing
    End Sub

    ''' <summary>
    ''' The mode is switched before Highlight so the forced highlight goes to the grid. The chart is
    ''' hidden but kept for ShowChart.
    ''' </summary>
    Private Sub ShowDataGrid()
        CreateDataGrid()
        AttachDataGrid()
        _mode = ChartMode.DataGrid
        Highlight(True, True)
        _dataGrid.Control.Focus()
        _chart.Visible = False
    End Sub

    ''' <summary>
    ''' The grid is detached last, after focus has moved back to the chart.
    ''' </summary>
    Private Sub ShowChart()
        _mode = ChartMode.Chart
        Highlight(True, True)
        _chart.Visible = True
        _chart.Focus()
        DetachDataGrid()
    End Sub

    ''' <summary>
    ''' Builds the grid's source. A data-object series gives a clone, so changes such as clearing
    ''' MemberX for gauges do not touch the series. A free-query series gives its data object and
    ''' form, plus its drill-down criteria with %XValue replaced by the clicked name, with quotes
    ''' doubled so a'b becomes a''b. Without a source it returns False; otherwise True.
    ''' </summary>
    Private Function SetDrillDownInfo(ByVal element As dotnetCHARTING.WinForms.Element, ByVal chartSeries As ChartSeries, ByVal dataGrid As DataGrid, ByVal allowTitle As Boolean) As Boolean

        Dim dataObjectInfo As DataObjectInfo
        Select Case chartSeries.DataSourceMode
            Case DataBindingMode.DataObjectMode
                dataObjectInfo = CType(chartSeries.DataSource, DataObjectInfo).GetClone
            Case DataBindingMode.FreeQueryMode
                dataObjectInfo = New DataObjectInfo()
                With dataObjectInfo
                    .DataObjectID = CType(chartSeries.DataSource, FreeQueryInfo).DataObjectID
                    .Criteria = CType(chartSeries.DataSource, FreeQueryInfo).DrilldownCriteria.Replace("%XValue", element.Name.Replace("'", "''"))
                    .FormID = CType(chartSeries.DataSource, FreeQueryInfo).FormID
                End With
        End Select

        If dataObjectInfo Is Nothing Then Exit Function

        'HERE WE HAVE TO CONTROL
        If ChartUtils.IsGaugeChartStyle(_chartType) Then
            dataObjectInfo.MemberX = ""
        End If

        dataGrid.DataSource = dataObjectInfo
        dataGrid.ChartDrilldownValue = element.Name

        dataGrid.InitFilters(_toolbar, chartSeries.Filters)
        dataGrid.ShortTitle = True
        If allowTitle Then
            If element.Name = "" Then
                dataGrid.Title = chartSeries.ParsedTitle
            Else
                dataGrid.Title = chartSeries.ParsedTitle & " [" & element.Name & "]"
            End If
        End If

        dataGrid.ApplySettings()
        SetDrillDownInfo = True
    End Function

    ''' <summary>
    ''' Skipped in preview. Filter commands are added per series, titled by the series only when
    ''' there are several. If any series fails, the whole toolbar is deleted. A refresh command is
    ''' added last before attaching.
    ''' </summary>
    Private Sub CreateToolbar()
        Dim toolbarCreated As Boolean

        If _previewMode Then Exit Sub

        _loadingFilters = True
        toolbarCreated = FilterUtils.CreateFilterToolbar(_commandManager, _toolbar)

        If toolbarCreated Then
            Dim series As ChartSeries
            Dim seriesTitle As String
            For Each series In _seriesCollection
                seriesTitle = ""
                If _seriesCollection.Count > 1 Then
                    seriesTitle = series.ParsedTitle
                End If
                If Not Application.FilterUtils.CreateFilterToolbarCommands(_toolbar, series.Filters, seriesTitle, True) Then
                    DeleteToolbar()
                    _loadingFilters = False
                    Exit Sub
                End If
            Next
            FilterUtils.AddRefreshCommand(_toolbar)
            AttachToolbar()
        End If
        _loadingFilters = False
    End Sub

    ''' <summary>
    ''' The manager is detached from its container before both references are dropped.
    ''' </summary>
    Private Sub DeleteToolbar()
        If Not _toolbar Is Nothing Then
            _commandManager.ContainerControl = Nothing
            _toolbar = Nothing
            _commandManager = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Edit boxes become tab stops and get exactly one KeyPress handler; removing it first stops
    ''' repeated attaches from adding it twice. This does nothing before Attach has created the
    ''' container.
    ''' </summary>
    Private Sub AttachToolbar()
        Dim command As UICommand
        Dim textBox As TextBox
        If Not _controlContainer Is Nothing Then
            _commandManager.ContainerControl = _controlContainer

            For Each command In _toolbar.Commands
                Select Case command.CommandType
                    Case Janus.Windows.UI.CommandBars.CommandType.EditBoxCommand
                        textBox = CType(command.Control, TextBox)
                        textBox.TabStop = True

                        RemoveHandler textBox.KeyPress, AddressOf OnCommandKeyPress
                        AddHandler textBox.KeyPress, AddressOf OnCommandKeyPress
                    Case Janus.Windows.UI.CommandBars.CommandType.ControlContainerCommand
                        command.Control.TabStop = True
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns False when no series has filters, including when there are no series.
    ''' </summary>
    Private Function HasFilters() As Boolean
        Dim chartSeries As ChartSeries
        For Each chartSeries In _seriesCollection
            If chartSeries.Filters.Count > 0 Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Data-object series rebuild their filters from their criteria text and data object. Other
    ''' series have their filters cleared.
    ''' </summary>
    Private Sub CreateFilters()
        Dim chartSeries As ChartSeries
        Dim dataObjectInfo As DataObjectInfo
        For Each chartSeries In _seriesCollection
            Select Case chartSeries.DataSourceMode
                Case DataBindingMode.DataObjectMode
                    dataObjectInfo = CType(chartSeries.DataSource, DataObjectInfo)
                    FilterUtils.CreateFilters(chartSeries.Filters, dataObjectInfo.Criteria, dataObjectInfo.DataObject)
                Case Else
                    chartSeries.Filters.Clear()
            End Select
        Next
    End Sub

    Private Sub OnCommandKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            RaiseEvent DoRefreshData(Me)
        End If
    End Sub

    Private Sub _toolbar_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _toolbar.Enter
        RaiseEvent Selected(Me)
    End Sub

    Private Sub _toolbar_CommandControlValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles _toolbar.CommandControlValueChanged
        Dim refresh As Boolean
        Dim result, b As Boolean
        ' Changes fired while filters load are ignored. A change that asks for a refresh raises
        ' DoRefreshData only when the auto-refresh setting is on, and focus then returns to the
        ' changed control.
        If Not _loadingFilters Then
            result = Application.FilterUtils.HandleCommandControlValueChanged(_toolbar, e, b)
            If result Then
                refresh = b
                If refresh AndAlso CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardAutoRefreshOnFilterComboChanged)) Then
                    RaiseEvent DoRefreshData(Me)
                    e.Command.Control.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub _toolbar_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles _toolbar.CommandClick
        Dim result, refresh As Boolean
        ' For command keys starting with "Select", the chart's parent is disabled and enabled
        ' again before the click is handled.
        If e.Command.Key.Length >= 6 AndAlso e.Command.Key.Substring(0, 6) = "Select" Then
            _chart.Parent.Enabled = False
            _chart.Parent.Enabled = True
        End If
        result = FilterUtils.HandleCommandClick(e, refresh)
        If result Then
            If refresh Then RaiseEvent DoRefreshData(Me)
        End If
    End Sub

    Private Sub _chart_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chart.GotFocus

        If Not _highlighted Then
            RaiseEvent Selected(Me)
        End If
    End Sub

    Private Sub _chart_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chart.LostFocus
        RaiseEvent Unselected(Me)
    End Sub

    ''' <summary>
    ''' Ctrl plus double-click asks whether to run the OnValueChanged actions now, showing their
    ''' count. Without Ctrl, the properties page opens only at the top drill-down level or with
    ''' Shift held.
    ''' </summary>
    Private Sub _chart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chart.DoubleClick
        Dim valueChangedEvent As CEvent
        If Instances.Application.Utils.UtilsObject.KeyControlIsDown Then
            If Not _events Is Nothing And Utils.IsActionsAvailable() Then

                valueChangedEvent = GetEvent(ChartEvent.OnValueChanged)
                If valueChangedEvent IsNot Nothing Then
                    If MessageBox.Show(Instances.Resources.GetText(Lang.ChartDoubleClick1, "Common") & valueChangedEvent.Actions.Count & Instances.Resources.GetText(Lang.ChartDoubleClick2, "Common"), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        RaiseChartEvent(ChartEvent.OnValueChanged)
                    End If
                End If
            End If

        ElseIf _drilldownLevel = 0 Or Instances.Application.Utils.UtilsObject.KeyShiftIsDown Then
            RaiseEvent ShowPropertiesPage(Me)
        End If
    End Sub

    ''' <summary>
    ''' A right-click shows the query text when Ctrl is held and the context menu otherwise;
    ''' previews ignore it.
    ''' </summary>
    Private Sub _chart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _chart.MouseUp
        If Not _previewMode AndAlso e.Button = MouseButtons.Right Then
            If Instances.Application.Utils.UtilsObject.KeyControlIsDown Then
                ShowQueryInfo()
            Else
                RaiseEvent ShowContextualMenu(Me)
            End If
        End If
    End Sub

    Private Sub _chart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _chart.MouseDown
        Dim element As Element
        Dim hitTestInfo As HitTestInfo
        Dim selectedSeries As ChartSeries
        If Not _previewMode AndAlso e.Button = MouseButtons.Left Then
            'TRY TO FIGURE OUT WICH OBJECT IS LAYING UNDER MOUSE COORDINATES
            hitTestInfo = _chart.HitTest()
            If TypeOf hitTestInfo.Object Is Element Then
                element = CType(hitTestInfo.Object, Element)
                selectedSeries = GetSeriesFromElement(element)
                If AllowDrillDown(selectedSeries) Then
                    ' A click drills only when the cursor is the hand, which MouseMove sets only
                    ' when drilling is allowed, so the cursor carries that decision.
                    If _chart.Cursor Is Cursors.Hand Then Chartdrilldown(element, selectedSeries)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hand cursor appears over an element of a drillable series when the chart is highlighted,
    ''' inside a modal host, or allowed by the unselected-chart setting. The chart cursor is
    ''' assigned only when it differs from the current one.
    ''' </summary>
    Private Sub _chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _chart.MouseMove
        Dim element As Element
        Dim hitTestInfo As HitTestInfo
        Dim newCursor As Cursor
        If Not _previewMode Then
            hitTestInfo = _chart.HitTest(e.X, e.Y)
            newCursor = Cursors.Default
            If TypeOf hitTestInfo.Object Is Element Then
                element = CType(hitTestInfo.Object, Element)
                If AllowDrillDown(GetSeriesFromElement(element)) Then
                    If _highlighted OrElse IsModalHost() OrElse CBool(Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardAllowDrillDownOnUnselectedChart)) Then
                        newCursor = Cursors.Hand
                    End If
                Else
                    newCursor = Cursors.Default
                End If
            Else
                newCursor = Cursors.Default
            End If

            If Not Cursor.Current.Equals(newCursor) Then
                _chart.Cursor = newCursor
            End If
        End If

    End Sub

    Private Sub _dataGrid_Selected(ByVal sender As IIndicator) Handles _dataGrid.Selected
        RaiseEvent Selected(Me)
    End Sub

    Private Sub _dataGrid_Unselected(ByVal sender As IIndicator) Handles _dataGrid.Unselected
        RaiseEvent Unselected(Me)
    End Sub

    ''' <summary>
    ''' Escape in a drill-down grid goes back one level.
    ''' </summary>
    Private Sub _dataGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dataGrid.KeyDown
        If e.KeyCode = Keys.Escape Then DrilldownBack()
    End Sub

    Private Sub _dataGrid_ShowContextualMenu(ByVal sender As IIndicator) Handles _dataGrid.ShowContextualMenu
        RaiseEvent ShowContextualMenu(Me)
    End Sub

    Private Sub _dataGrid_DoRefreshData(ByVal sender As DataGrid) Handles _dataGrid.DoRefreshData
        RaiseEvent DoRefreshData(Me)
    End Sub

    ''' <summary>
    ''' Allows an action only when it supports section objects; beeping is always allowed.
    ''' </summary>
    Private Sub _events_CanExecuteAction(ByVal Action As IAction, ByVal ForceExecutionOnNoRecord As Boolean, ByRef AllowBeep As Boolean, ByRef Result As Boolean)
        If CBool(Action.SupportedObjects And RalleRix.SupportedObjectsEnum.SuppordedObjectSection) Then
            Result = True
        End If
        AllowBeep = True
    End Sub

#End Region 'Commands and events handlers


#Region "Private variables"

    Private _id As String
    Private _chartType As ChartType = Tordezo.Dashboard.ChartType.HistogramVertical
    Private _title As String = ""
    Private _displayAs3D As Boolean = True
    Private _shadingEffect As Boolean = True
    Private _showLegend As Boolean
    Private _showLegendValue As Boolean = True
    Private _refreshInterval As Integer = 3600000 '1 h
    Private _lastQueryResultTimeStamp As DateTime
    Private _tag As String
    Private _fillMissingElements As Boolean = True
    Private _autoY As Boolean = True
    ''' <summary>
    ''' CopyFromClone and drill-downs replace this collection as a whole, so code should not keep
    ''' references to it.
    ''' </summary>
    Private _seriesCollection As New ChartSeriesCollection
    Private _limits As New ChartLimitsCollection
    Private WithEvents _events As CEvents
#End Region

    Public Sub New()
        ' Each new chart gets a braced GUID as its ID; Deserialize and GetClone may replace it.
        Me._id = System.Guid.NewGuid.ToString("B")
    End Sub

    Private Sub Chart_ChartDrilldownLevelChanged(ByVal sender As Chart) Handles Me.ChartDrilldownLevelChanged
    End Sub

    Private Sub Chart_Selected(ByVal sender As IIndicator) Handles Me.Selected

    End Sub
End Class
