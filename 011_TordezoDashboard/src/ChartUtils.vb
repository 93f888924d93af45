' Shared helpers for the dashboard charts. They decide which chart types go together and adjust a
' series type or transparency to fit a chart type. They map limit levels to colors, icons and a
' ranking, describe a data object source as text, and build event parameters and the root Chart
' XML element. Most answers come from Select Case tables. DefaultLayoutID and
' CompareCriteriaParameters read the current user's registry, settings and identity through
' Instances.Application.
Imports System.Drawing
Imports System.Globalization
Imports System.Xml
Imports Tordezo.Foundation

Public NotInheritable Class ChartUtils

  ''' <devdoc>
  ''' To avoid class instancing
  ''' </devdoc>
  Private Sub New()
    MyBase.New()
  End Sub

#Region "Contants"
  Public Shared ReadOnly Property DefaultSummaryType() As SummaryType
    Get
      Return SummaryType.Count
    End Get
  End Property

  Public Shared ReadOnly Property DefaultLayoutID() As String
    Get
      ' The registry key is per user and per database, so each database keeps its own default
      ' layout.
      Dim defLayoutID As String = Instances.Application.Registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Dashboard\Options\" + Instances.Application.Database.DatabaseID, "DefaultLayout", "", False)
      ' AndAlso reads the auto-open setting only when no default is stored; if it is on, the last
      ' layout opened is used instead.
      If defLayoutID = "" AndAlso CBool(Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardAutoOpenLastLayout)) Then
        defLayoutID = Instances.Application.Registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Dashboard\Options\" + Instances.Application.Database.DatabaseID, "LastLayout", "", False)
      End If
      ' A numeric stored value counts as no layout, so "12" gives "".
      If IsNumeric(defLayoutID) Then Return ""
      Return defLayoutID
    End Get
  End Property

#End Region

#Region "General Functions "

  Public Shared Function IsGaugeChartStyle(ByVal chartType As ChartType) As Boolean
    Select Case chartType
      Case chartType.Gauge, chartType.GaugeHorizontal, chartType.GaugeVertical : Return True
      Case Else : Return False
    End Select
  End Function

  ''' <summary>
  ''' True when both types are gauges or neither is; for example, Gauge with GaugeVertical gives
  ''' True and Gauge with Pie gives False.
  ''' </summary>
  Public Shared Function IsSameChartStyle(ByVal chartType1 As ChartType, ByVal chartType2 As ChartType) As Boolean
    If IsGaugeChartStyle(chartType1) And IsGaugeChartStyle(chartType2) Then Return True
    If Not IsGaugeChartStyle(chartType1) And Not IsGaugeChartStyle(chartType2) Then Return True
    Return False
  End Function

  ''' <summary>
  ''' Pie, Donut and Gauge always get None. On horizontal charts None, Line, Marker and Spline
  ''' become Column, and other types drop through to the check below unchanged. Elsewhere only None
  ''' becomes Column. So Line on HistogramHorizontal gives Column, and Line on a Pie gives None.
  ''' </summary>
  Public Shared Function GetSeriesTypeModifier(ByVal seriesType As SeriesType, ByVal chartType As ChartType) As SeriesType
    Select Case chartType
      Case chartType.Pie, chartType.Donut, chartType.Gauge
        Return SeriesType.None
      Case chartType.HistogramHorizontal, chartType.GaugeHorizontal
        Select Case seriesType
          Case SeriesType.None, SeriesType.Line, SeriesType.Marker, SeriesType.Spline
            Return SeriesType.Column  'do not allow lines, markers or splines in an horizontal chart
        End Select
    End Select
    If seriesType = SeriesType.None Then
      Return SeriesType.Column  'column will be the default serie
    Else
      Return seriesType
    End If
  End Function

  ''' <summary>
  ''' Only the plain Gauge type is forced to 0; GaugeHorizontal and GaugeVertical keep the given
  ''' level.
  ''' </summary>
  Public Shared Function GetSeriesTransparencyModifier(ByVal transpencyLevel As Integer, ByVal chartType As ChartType) As Integer
    If chartType = chartType.Gauge Then
      Return 0
    Else
      Return transpencyLevel
    End If
  End Function

  Public Shared Function ChartTypeAllowLimits(ByVal chartType As ChartType) As Boolean
    Select Case chartType
      Case chartType.Pie, chartType.Donut : Return False
      Case Else : Return True
    End Select
  End Function

  ''' <summary>
  ''' Events follow the same rule as limits, so Pie and Donut allow neither.
  ''' </summary>
  Public Shared Function ChartTypeAllowEvents(ByVal chartType As ChartType) As Boolean
    Return ChartTypeAllowLimits(chartType)
  End Function

  Public Shared Function GetDataSourceInfo(ByVal dataObjectInfo As DataObjectInfo, ByVal indicatorType As IndicatorType) As String
    ' ChartType.None is not a gauge style, so this overload adds the grouped-by clause whenever
    ' MemberX is set.
    Return GetDataSourceInfo(dataObjectInfo, indicatorType, ChartType.None)
  End Function

  ''' <summary>
  ''' Returns "" when there is no data object ID or no data object. Otherwise a DataGrid gives
  ''' "SELECT FROM section". Other indicators give "Count of section" or "&lt;summary&gt; of
  ''' &lt;MemberY&gt;", plus " grouped by &lt;MemberX&gt;" unless the chart is a gauge. Any criteria
  ''' adds " WHERE criteria" in both cases. For example, Count with MemberX and criteria set on a
  ''' Column chart gives "Count of S grouped by X WHERE C".
  ''' </summary>
  Public Shared Function GetDataSourceInfo(ByVal dataObjectInfo As DataObjectInfo, ByVal indicatorType As IndicatorType, ByVal chartType As ChartType) As String
    Dim info As String = ""
    Dim sectName As String
    Dim dataObject As RalleRix.CDataObject
    If dataObjectInfo.DataObjectID = "" Then Return ""
    dataObject = dataObjectInfo.DataObject
    If dataObject Is Nothing Then Return ""
    sectName = Instances.Application.BusinessObjectsUtils.FormatSectionName(dataObject.Sections.Header.Name)
    If indicatorType = indicatorType.DataGrid Then
      'data grid info
      info = "SELECT FROM " & sectName
    Else
      If dataObjectInfo.SummaryType = SummaryType.Count Then
        info = "Count of " & sectName
      Else
        info = CType(dataObjectInfo.SummaryType, SummaryType).ToString & " of " & Instances.Application.BusinessObjectsUtils.FormatMemberName(dataObjectInfo.MemberY)
      End If
      If dataObjectInfo.MemberX <> "" And Not ChartUtils.IsGaugeChartStyle(chartType) Then
        info = info & " grouped by " & Instances.Application.BusinessObjectsUtils.FormatMemberName(dataObjectInfo.MemberX)
      End If
    End If
    If dataObjectInfo.Criteria <> "" Then
      info = info & " WHERE " & dataObjectInfo.Criteria
    End If
    Return info
  End Function


  ''' <summary>
  ''' A level outside these cases returns the default Color value.
  ''' </summary>
  Public Shared Function GetColorFromLimitLevel(ByVal level As LimitLevel) As Drawing.Color
    Select Case level
      Case LimitLevel.None : Return Drawing.Color.Black
      Case LimitLevel.Level1 : Return Drawing.Color.Red
      Case LimitLevel.Level2 : Return Drawing.Color.Orange
      Case LimitLevel.Level3 : Return Drawing.Color.Yellow
      Case LimitLevel.Level4 : Return Drawing.Color.Blue
      Case LimitLevel.Level5 : Return Drawing.Color.Green
    End Select
  End Function

  Public Shared Function GetFlag(ByVal level As LimitLevel) As Drawing.Icon
    Select Case level
      Case LimitLevel.None : Return Tordezo.Foundation.Graphics.Icons.Chart
      Case LimitLevel.Level1 : Return Tordezo.Foundation.Graphics.Icons.RedPoint
      Case LimitLevel.Level2 : Return Tordezo.Foundation.Graphics.Icons.OrangePoint
      Case LimitLevel.Level3 : Return Tordezo.Foundation.Graphics.Icons.YellowPoint
      Case LimitLevel.Level4 : Return Tordezo.Foundation.Graphics.Icons.BluePoint
      Case LimitLevel.Level5 : Return Tordezo.Foundation.Graphics.Icons.GreenPoint
      Case Else : Return Nothing
    End Select
  End Function


  ''' <summary>
  ''' None always ranks lowest. Among other levels the smaller underlying value ranks higher, so
  ''' values 1 and 3 give 1, and 3 and 1 give -1.
  ''' </summary>
  Public Shared Function CompareLimitLevel(ByVal level1 As LimitLevel, ByVal level2 As LimitLevel) As Integer
    'return 1 if level1 is higher than level2 (or level2 is none), 0 if they are equal, -1 if level2 is higher
    If level1 = level2 Then Return 0
    If level2 = LimitLevel.None Then Return 1
    If level1 = LimitLevel.None Then Return -1
    If level1 < level2 Then Return 1
    If level1 > level2 Then Return -1
    Return 0
  End Function

  ''' <summary>
  ''' Descriptions are localized texts from the Common resource section; an unknown event gives
  ''' Nothing.
  ''' </summary>
  Public Shared Function GetChartEventDescription(ByVal chartEvent As ChartEvent) As String
    Select Case chartEvent
      Case ChartEvent.OnFalling : Return Instances.Resources.GetText(Lang.OnFalling, "Common")
      Case ChartEvent.OnLimitChanged : Return Instances.Resources.GetText(Lang.OnLimitChanged, "Common")
      Case ChartEvent.OnRising : Return Instances.Resources.GetText(Lang.OnRising, "Common")
      Case ChartEvent.OnValueChanged : Return Instances.Resources.GetText(Lang.OnValueChanged, "Common")
      Case Else : Return Nothing
    End Select
  End Function

  <CLSCompliant(False)>
  Public Shared Function GetEventParameters(Optional ByVal xValue As String = "", Optional ByVal yValue As Double = 0, Optional ByVal limitStart As Double = 0, Optional ByVal limitEnd As Double = 0, Optional ByVal limit As LimitLevel = LimitLevel.None) As LormeVio.CParameters
    ' Parameter names are fixed (XValue, YValue, LimitLevel, LimitStart, LimitEnd), and omitted
    ' arguments become "", 0 or None.
    Dim parameters As LormeVio.CParameters
    parameters = New LormeVio.CParametersClass()
    parameters.AddParameter("XValue", xValue)
    parameters.AddParameter("YValue", yValue)
    parameters.AddParameter("LimitLevel", limit)
    parameters.AddParameter("LimitStart", limitStart)
    parameters.AddParameter("LimitEnd", limitEnd)
    Return parameters
  End Function

#End Region

#Region "Serialize"

  Public Shared Function CreateChartElement() As XmlElement
    Return CreateChartElement(Nothing)
  End Function

  Public Shared Function CreateChartElement(ByVal document As XmlDocument) As XmlElement
    ' Without a document a new one is created. The Chart element is returned unattached, and the
    ' caller must append it.
    If document Is Nothing Then document = New XmlDocument
    Return CType(document.CreateElement("Chart"), XmlElement)
  End Function

  Public Shared Function CompareCriteriaParameters(ByVal criteria As String, ByVal lastDataUpdatedBy As String) As Boolean
    'check if parameters must be filled with proper values
    If InStr(criteria, "@User", CompareMethod.Text) > 0 OrElse _
      InStr(criteria, "@ShortUserName", CompareMethod.Text) > 0 Then
      Return String.Compare(lastDataUpdatedBy, Instances.Application.Security.CurrentUser.UserName, True, CultureInfo.InvariantCulture) = 0
    Else
      Return True
    End If
  End Function

#End Region

End Class
