''' <summary>
''' Holds the dashboard's Panel objects in list order and writes them to or reads them from XML, one
''' Panel child element per panel. Once Attach supplies a UIPanelManager, Serialize no longer uses
''' list order; it orders panels by where their forms sit in the manager's MDI tabs, which it finds
''' through GetTab. Deserialize appends new panels to whatever the list already holds, so loading
''' into a non-empty collection keeps the old entries. Lookup by form, the total indicator count and
''' the highest limit level each scan the whole list on every call.
''' </summary>
Public Class PanelsCollection
    Inherits CollectionBase

    Private _panelManager As Janus.Windows.UI.Dock.UIPanelManager

    ''' <summary>
    ''' Decides how Serialize orders its output: while the stored manager is Nothing (never
    ''' attached, or Nothing passed), panels are written in list order.
    ''' </summary>
    Public Sub Attach(ByVal panelManager As Janus.Windows.UI.Dock.UIPanelManager)
        _panelManager = panelManager
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As Panel
        Get
            Return CType(InnerList(index), Panel)
        End Get
        Set(ByVal Value As Panel)
            InnerList(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Matches a panel to the form by reference, not by equality; the first matching panel wins,
    ''' and Nothing comes back when no panel uses that form.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal container As Form) As Panel
        Get
            For Each el As Panel In InnerList
                If el.Container Is container Then Return el
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property HigherLimitLevel() As LimitLevel
        Get
            Dim level As LimitLevel
            For Each el As Panel In InnerList
                ' The running value starts at LimitLevel.None and is replaced only when
                ' CompareLimitLevel returns 1 for the panel's level against it, so an empty
                ' collection yields None.
                If ChartUtils.CompareLimitLevel(el.Level, level) = 1 Then level = el.Level
            Next
            Return level
        End Get
    End Property

    Public ReadOnly Property IndicatorsCount() As Integer
        Get
            Dim count As Integer
            For Each el As Panel In InnerList
                ' Adds up the indicator counts of all panels; an empty collection gives 0.
                count += el.Indicators.Count
            Next
            Return count
        End Get
    End Property

    Public Sub Add(ByVal value As Panel)
        InnerList.Add(value)
    End Sub

    Public Sub Remove(ByVal value As Panel)
        InnerList.Remove(value)
    End Sub

    Public Function Serialize(ByVal element As Xml.XmlElement) As Xml.XmlElement
        ' Without a manager every panel is written, in the order it sits in the list.
        If _panelManager Is Nothing Then
            For Each panel As Panel In InnerList
                element.AppendChild(panel.Serialize(element.OwnerDocument.CreateElement("Panel")))
            Next

        Else

            ' Walks one tab position per panel and writes the panel whose container is that
            ' tab's form, up to the last tab. A panel whose form is not
            ' among the first Count tabs is not written.
            For i As Integer = 0 To InnerList.Count - 1
                ' GetTab walks the tab groups from the start on each call, so position i means the
                ' i-th tab counted across all groups.
                Dim tab As Janus.Windows.UI.Dock.UIMdiChildTab = GetTab(i)
                ' Stops once the positions pass the last tab; with 3 panels but only 2 tabs, only
                ' positions 0 and 1 are examined.
                If tab Is Nothing Then Exit For
                For Each panel As Panel In InnerList
                    If tab.Form Is panel.Container Then
                        element.AppendChild(panel.Serialize(element.OwnerDocument.CreateElement("Panel")))
                        ' Writes only the first panel whose container is this tab's form, so a tab
                        ' never produces two Panel elements.
                        Exit For
                    End If
                Next
            Next

        End If
        Return element
    End Function

    ''' <summary>
    ''' Numbers tabs as one flat sequence across MdiTabGroups in enumeration order. For example,
    ''' with groups holding 2 and 3 tabs, pos 3 returns the second tab of the second group, and pos
    ''' 5 or higher returns Nothing, as does any pos when no manager is attached.
    ''' </summary>
    Private Function GetTab(ByVal pos As Integer) As Janus.Windows.UI.Dock.UIMdiChildTab
        If Not _panelManager Is Nothing Then
            Dim count As Integer = 0
            For Each tabGroup As Janus.Windows.UI.Dock.UIMdiTabGroup In _panelManager.MdiTabGroups
                For Each mdiTab As Janus.Windows.UI.Dock.UIMdiChildTab In tabGroup.MdiTabs
                    If count = pos Then
                        Return mdiTab
                    End If
                    count += 1
                Next
            Next
        End If
        Return Nothing
    End Function

    Public Function Deserialize(ByVal element As Xml.XmlElement) As Boolean
        ' This shorter form always asks each panel to load its chart data too.
        Return Deserialize(element, True)
    End Function

    ''' <summary>
    ''' Builds one new Panel per child node and hands the flag on to it. On the first panel that
    ''' fails it returns False, and the panels added before it stay in the collection. An element
    ''' with no children returns True and adds nothing.
    ''' </summary>
    Public Function Deserialize(ByVal element As Xml.XmlElement, ByVal deserializeChartData As Boolean) As Boolean
        For Each el As Xml.XmlElement In element.ChildNodes
            Dim panel As New Panel
            If panel.Deserialize(el, deserializeChartData) = False Then Return False
            Add(panel)
        Next
        Return True
    End Function

End Class

#Region " ENUMS "

Public Enum ChartMode
    Chart
    DataGrid
End Enum

Public Enum ChartType
    None
    HistogramVertical
    HistogramHorizontal
    Pie
    Donut
    Gauge
    GaugeVertical
    GaugeHorizontal

End Enum

Public Enum IndicatorType
    Chart
    DataGrid
End Enum

Public Enum DataBindingMode
    None
    FreeQueryMode
    DataObjectMode
End Enum

Public Enum FilterOption
    None
    ExternalIDList
    ExternalIDButton
    DistinctList
    MatchDate
    MatchDateTime
    BetweenDate
    BetweenDateTime
    DateFilter
    LastFilter
End Enum

''' <summary>
''' All is -1 and None is 0. The unnumbered members count up from the one before them, so
''' LastYearToDate is 22, the jump to ThisQuarter = 27 leaves 23 to 26 unused, NextQuarter lands on
''' 33 and Custom is 99. Inserting or reordering members shifts the numbers of those that follow.
''' </summary>
Public Enum DateFilterOption
    All = -1
    None
    Today
    TodayLastYear
    Yesterday
    YesterdayLastYear
    ThisWeek
    ThisWeekToDate
    ThisWeekLastYear
    ThisWeekToDateLastYear
    Last7Days
    Last7DaysLastYear
    ThisMonth
    ThisMonthToDate
    ThisMonthLastYear
    ThisMonthToDateLastYear
    Last30Days
    Last30DaysLastYear
    LastMonth
    LastMonthLastYear
    ThisYear
    ThisYearToDate
    LastYear
    LastYearToDate
    ThisQuarter = 27
    ThisQuarterToDate
    ThisQuarterLastYear
    ThisQuarterToDateLastYear
    NextWeek
    NextMonth
    NextQuarter
    Custom = 99
End Enum

Public Enum DateSplitFunction
    None
    Year
    YearQuarter
    YearMonth
    YearWeek
    YearMonthDay
    Quarter
    Month
    Week
    Day
    MonthDay
    Time
    Hour
End Enum

Public Enum DynaTriStateBoolean
    Unknown
    Yes
    No
End Enum

Public Enum ChartEvent
    OnValueChanged
    OnLimitChanged
    OnRising
    OnFalling
End Enum

Public Enum SummaryType
    None
    Count
    Sum
    Average
    Maximum
    Minimum
End Enum

Public Enum LimitLevel
    None
    Level1
    Level2
    Level3
    Level4
    Level5
End Enum

Public Enum SeriesType
    None
    Column
    Line
    Cylinder
    Marker
    Spline
End Enum

#End Region

#Region " INTERFACES "

Public Interface IDataSource
    Function Serialize(ByVal element As System.Xml.XmlElement) As System.Xml.XmlElement
    Function Deserialize(ByVal element As System.Xml.XmlElement) As Boolean
    Function Compare(ByVal dataSource As IDataSource) As Boolean
    Function IsValidDataSourceChart(ByVal charType As ChartType) As Boolean
    Function IsValidDataSourceDataGrid() As Boolean
End Interface

<CLSCompliant(False)> _
Public Interface IIndicator

#Region " PROPERTIES "

    ReadOnly Property Type() As IndicatorType
    ReadOnly Property Control() As Control
    ReadOnly Property Highlighted() As Boolean
    Property AutoRefreshInterval() As Integer
    Property AutoRefreshTickCount() As Integer

#End Region

#Region " FUNCTIONS "

    Sub Highlight(ByVal selected As Boolean)
    Sub Highlight(ByVal selected As Boolean, ByVal forceSelection As Boolean)
    Sub SetRefreshDataPending(ByVal pending As Boolean)
    Sub Detach()

    Function RefreshData() As Boolean
    Function RefreshData(ByVal app As RalleRix.CApplication) As Boolean
    Function RefreshData(ByVal database As Tordezo.Core.Database) As Boolean
    Function RefreshData(ByVal app As RalleRix.CApplication, ByVal database As Tordezo.Core.Database) As Boolean

    Function Serialize(ByVal element As System.Xml.XmlElement) As System.Xml.XmlElement
    Function Serialize(ByVal element As System.Xml.XmlElement, ByVal serializeData As Boolean) As System.Xml.XmlElement
    Function Deserialize(ByVal element As System.Xml.XmlElement) As Boolean
    Function Deserialize(ByVal element As System.Xml.XmlElement, ByVal deserializeData As Boolean) As Boolean

#End Region

End Interface

#End Region
