' Wraps a GridEX grid as a dashboard indicator that shows the rows of a business data object, with
' columns the user can rearrange. RefreshData builds a SQL criteria from the stored criteria, the
' toolbar filters and the chart drill-down value, then opens the header data set. GetDataTable
' copies the rows, filtering in memory when the drill-down member can't be expressed in SQL, and
' BindDataGrid shows them on the grid's UI thread. Column layout lives in _columnsInfo:
' CreateTableColumns loads or remaps it, CreateGridColumns and RestoreSortAndGroupSettings project
' it onto the grid, and SaveGridSettings writes user changes back after grid events set
' _viewCustomized. The definition round-trips through Serialize and Deserialize, which GetClone
' also relies on.
Imports Tordezo.Common.Components.ContextMenu
Imports Janus.Windows.GridEX
Imports System.Xml
Imports Tordezo.Common

Public Class DataGrid
	Inherits System.Object
	Implements IIndicator

	''' <summary>
	''' Written as the Version attribute by Serialize; Deserialize does not read it back.
	''' </summary>
	Const DataGridVersion As Integer = 1

	''' <summary>
	''' Column widths are kept in twips in _columnsInfo and in pixels on the grid, so
	''' CreateGridColumns divides by this and SaveGridSettings multiplies by it; for example, 1500
	''' twips becomes 100 pixels and back.
	''' </summary>
	Private Const TwipByPixel As Integer = 15

	''' <summary>
	''' Raised from GotFocus only while the indicator is not already highlighted.
	''' </summary>
	<CLSCompliant(False)> Public Event Selected(ByVal sender As IIndicator)
	''' <summary>
	''' Raised on every LostFocus of the grid.
	''' </summary>
	<CLSCompliant(False)> Public Event Unselected(ByVal sender As IIndicator)
	<CLSCompliant(False)> Public Event ShowPropertiesPage(ByVal sender As IIndicator)
	''' <summary>
	''' Raised on a right-click that lands outside cells, column headers and background, so the
	''' container can show its own menu.
	''' </summary>
	<CLSCompliant(False)> Public Event ShowContextualMenu(ByVal sender As IIndicator)
	''' <summary>
	''' Forwarded after the grid has handled F11 and F12 itself.
	''' </summary>
	<CLSCompliant(False)> Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
	<CLSCompliant(False)> Public Event DoRefreshData(ByVal sender As DataGrid)

	''' <summary>
	''' Created by CreateDataGrid from Deserialize or Attach, and disposed and set to Nothing by
	''' Detach; the handlers at the end of the class are bound to it through WithEvents.
	''' </summary>
	Private WithEvents _dataGrid As Janus.Windows.GridEX.GridEX
	''' <summary>
	''' Stays Nothing until the first CreateTableColumns call; CopyFromClone sets it back to Nothing
	''' when the data source changes, so the layout is loaded again for the new source.
	''' </summary>
	Private _columnsInfo As DynaGridLib.CColumnsInfo
	''' <summary>
	''' Set only when no saved layout exists, letting CreateGridColumns give the MemberY (or
	''' MemberX) column the aggregate chosen by the data source's SummaryType; SaveGridSettings
	''' clears it once a layout is written.
	''' </summary>
	Private _allowDefaultAggregateFunction As Boolean
	''' <summary>
	''' Set by the column move, resize, visibility, group and sort handlers and by the column
	''' selector; SaveGridSettings writes the layout only when this flag is set or the save is
	''' forced.
	''' </summary>
	Private _viewCustomized As Boolean
	Private _highlighted As Boolean
	''' <summary>
	''' Reset to zero by each successful data-object refresh; otherwise it changes only through
	''' AutoRefreshTickCount.
	''' </summary>
	Private _autoRefreshTickCount As Integer
	''' <summary>
	''' Lets CreateGridColumns run once per binding; ShowColumnsSelector clears it to force a
	''' rebuild, and the header context menu is offered only once it is set.
	''' </summary>
	Private _columnsCreated As Boolean
	Private _shortTitle As Boolean
	''' <summary>
	''' Holds the default DateTime, which compares equal to Nothing, until the first bind, so
	''' SetTitle adds the timestamp and the record count only after a query has produced data.
	''' </summary>
	Private _lastQueryResultTimeStamp As System.DateTime
	''' <summary>
	''' Value of the chart bucket to drill into; an empty string stands for the empty or NULL
	''' bucket. Date buckets are split by position, for example YearMonth "2023-04" gives year 2023
	''' from the left four characters and month 4 from the right two.
	''' </summary>
	Private _drillDownValue As String
	''' <summary>
	''' The filters and the toolbar are set together by InitFilters, and toolbar filters are applied
	''' only when both are present.
	''' </summary>
	Private _filters As FiltersCollection
	Private _titleLabel As System.Windows.Forms.Label
	Private WithEvents _toolbar As Janus.Windows.UI.CommandBars.UICommandBar

	Private _id As String
	Private _title As String = ""
	''' <summary>
	''' 60 * 60 * 1000 = 3,600,000; Deserialize overwrites it when a RefreshInterval attribute is
	''' present.
	''' </summary>
	Private _refreshInterval As Integer = 60 * 60 * 1000
	''' <summary>
	''' Its runtime type selects the mode: Nothing gives None, a FreeQueryInfo gives FreeQueryMode,
	''' and any other object gives DataObjectMode and is cast to DataObjectInfo wherever the data
	''' object is needed.
	''' </summary>
	Private _dataSource As IDataSource

	Public ReadOnly Property Type() As IndicatorType Implements IIndicator.Type
		Get
			Return IndicatorType.DataGrid
		End Get
	End Property

	Public ReadOnly Property Control() As System.Windows.Forms.Control Implements IIndicator.Control
		Get
			Return _dataGrid
		End Get
	End Property

	Public Property AutoRefreshInterval() As Integer Implements IIndicator.AutoRefreshInterval
		Get
			Return _refreshInterval
		End Get
		Set(ByVal value As Integer)
			_refreshInterval = value
		End Set
	End Property

	Public Property AutoRefreshTickCount() As Integer Implements IIndicator.AutoRefreshTickCount
		Get
			Return _autoRefreshTickCount
		End Get
		Set(ByVal value As Integer)
			_autoRefreshTickCount = value
		End Set
	End Property

	Public Sub Highlight(ByVal selected As Boolean) Implements IIndicator.Highlight
		' Without forcing, a call that repeats the current state leaves the colour alone.
		Highlight(selected, False)
	End Sub

	Public Sub Highlight(ByVal selected As Boolean, ByVal forceSelection As Boolean) Implements IIndicator.Highlight
		' forceSelection repaints even when the state is unchanged, for example after the grid
		' control was recreated; the flag is stored even while no grid exists.
		If _highlighted <> selected Or forceSelection Then
			Dim newBackgroundColor As System.Drawing.Color

			_highlighted = selected
			If selected Then
				newBackgroundColor = System.Drawing.Color.WhiteSmoke
			Else
				newBackgroundColor = System.Drawing.Color.White
			End If

			If Not _dataGrid Is Nothing Then
				_dataGrid.BackColor = newBackgroundColor
			End If
		End If
	End Sub

	''' <summary>
	''' Sets whether there is data pending to be refreshed on screen, so
	''' that a visual indication can be shown to the user.
	''' </summary>
	''' <param name="pending">True if the data should be refreshed, False otherwise.</param>
	Public Sub SetRefreshDataPending(ByVal pending As Boolean) Implements IIndicator.SetRefreshDataPending
		' The label exists only after SetTitle has run, so before that this call has no visible
		' effect; SetTitle also restores ControlText when it redraws the title.
		If Not _titleLabel Is Nothing Then
			If pending Then
				_titleLabel.ForeColor = System.Drawing.Color.Gray
			Else
				_titleLabel.ForeColor = System.Drawing.SystemColors.ControlText
			End If
		End If
	End Sub

	Public ReadOnly Property Highlighted() As Boolean Implements IIndicator.Highlighted
		Get
			Return _highlighted
		End Get
	End Property

	<CLSCompliant(False)> _
	Public Function RefreshData() As Boolean Implements IIndicator.RefreshData
		' Passing no app makes the full overload take both app and database from the shared
		' application instance.
		Return RefreshData(Nothing, Nothing)
	End Function

	<CLSCompliant(False)> _
	Public Function RefreshData(ByVal app As RalleRix.CApplication) As Boolean Implements IIndicator.RefreshData
		Return RefreshData(app, Nothing)
	End Function

	<CLSCompliant(False)> _
	Public Function RefreshData(ByVal database As Tordezo.Core.Database) As Boolean Implements IIndicator.RefreshData
		Return RefreshData(Nothing, database)
	End Function

       <CLSCompliant(False)> _
       Public Function RefreshData(ByVal app As RalleRix.CApplication, ByVal database As Tordezo.Core.Database) As Boolean Implements IIndicator.RefreshData
           ' A database is used only together with an explicit app; once app is Nothing, both
           ' objects come from the shared Foundation application instance.
           If app Is Nothing Then
               app = Tordezo.Foundation.Instances.Application.AppObject
               database = Tordezo.Foundation.Instances.Application.Database
           End If
           ' Without a data source there is nothing to query, and False tells the caller that no
           ' refresh took place.
           If _dataSource Is Nothing Then
               Return False
           ElseIf DataSourceMode = DataBindingMode.DataObjectMode Then
               Dim l_dataObject As RalleRix.CDataObject
               Dim l_dataObjectInfo As DataObjectInfo = CType(_dataSource, DataObjectInfo)
               Dim l_criteria As String
               Dim l_header As EvmeVio.ISection

               ' Off the UI thread with a separate app object, the data object is fetched again by
               ' ID from the given app, so the background query runs on that app's objects instead
               ' of the instance held by DataObjectInfo.
               If _dataGrid.InvokeRequired AndAlso Application.UseSeparateAppObject Then
                   l_dataObject = app.BusinessObjectUtils.GetDataObject(l_dataObjectInfo.DataObjectID)
               Else
                   l_dataObject = l_dataObjectInfo.DataObject
               End If

               ' The grid keeps its current rows when the data object can't be resolved.
               If l_dataObject Is Nothing Then
                   Return False
               End If

               l_header = l_dataObject.Sections.Header

               ' MemberX names the member the chart was split on; Nothing means no drill-down
               ' condition is added.
               Dim l_member As EvmeVio.IMember = app.BusinessObjectUtils.GetMember(l_header, l_dataObjectInfo.MemberX)
               l_criteria = app.Utils.ParseDynamicString(l_dataObjectInfo.Criteria, RalleRix.StringFormatEnum.sfSQL, Nothing, False, Nothing, False)
               Dim l_customFilter As Boolean = False

               'Apply toolbar filters
               If (Not _filters Is Nothing) AndAlso (Not _toolbar Is Nothing) Then
                   ' Toolbar filters are folded in before the drill-down condition, so the
                   ' drill-down is ANDed onto the already filtered criteria.
                   l_criteria = FilterUtils.ParseFilters(_toolbar, _filters, l_criteria)
               End If

               ' A plain member of the header section gets a SQL condition on its source field,
               ' while dynamic members and members of related sections set l_customFilter, so
               ' GetDataTable compares their displayed value row by row instead.
               If Not l_member Is Nothing Then
                   If l_member.MemberType = EvmeVio.MemberTypeEnum.mDynamicMember Then
                       l_customFilter = True
                   ElseIf l_member.Section.RelationMember Is Nothing Then
                       Dim l_sourceField As String
                       Dim l_doubleValue As Double

                       'In case criteria is not empty, add an AND to combine with the comparison expression
                       If l_criteria <> "" Then l_criteria = "(" & l_criteria & ") AND "
                       ' Qualified as Section.SourceField, so the condition refers to the header
                       ' section's table.
                       l_sourceField = l_member.Section.Name & "." & l_member.SourceField
                       ' Select Case True takes the first case whose test is true, so the numeric
                       ' test is checked before the Boolean, date and character cases.
                       Select Case True
                           Case app.BusinessObjectUtils.IsNumericDataType(l_member.DataType)
                               If _drillDownValue = "" Then
                                   l_criteria = l_criteria & "(" & l_sourceField & " IS NULL)"
                               Else
                                   ' Currency style accepts group separators and a currency symbol
                                   ' in the current culture, and the value is written back in
                                   ' invariant form; for example, "1,234.50" under an en-US
                                   ' culture becomes "=1234.5".
                                   l_doubleValue = Double.Parse(_drillDownValue, Globalization.NumberStyles.Currency)
                                   l_criteria = l_criteria & "(" & l_sourceField & "=" & l_doubleValue.ToString(Globalization.CultureInfo.InvariantCulture) & ")"
                               End If
                           Case l_member.DataType = EvmeVio.DataTypeEnum.dtBoolean
                               ' True matches any non-zero stored value and False only exactly
                               ' zero; CBool accepts "True"/"False" or numeric text.
                               If CBool(_drillDownValue) Then
                                   l_criteria = l_criteria & "(" & l_sourceField & "<>0)"
                               Else
                                   l_criteria = l_criteria & "(" & l_sourceField & "=0)"
                               End If
                           Case l_member.DataType = EvmeVio.DataTypeEnum.dtDate, l_member.DataType = EvmeVio.DataTypeEnum.dtDateTime
                               If _drillDownValue = "" Then
                                   l_criteria = l_criteria & "(" & l_sourceField & " IS NULL)"
                               Else
                                   ' Dates use FilterUtils, so the SQL condition follows the same
                                   ' DateSplitFunction bucket that CheckDatePartCustomFilter tests
                                   ' in memory.
                                   l_criteria = l_criteria + FilterUtils.GetDatePartCriteria(l_dataObjectInfo.DateSplitFunction, l_sourceField, _drillDownValue)
                               End If
                           Case Else 'Character
                               If _drillDownValue = "" Then
                                   ' An empty bucket matches both NULL and the empty string, since
                                   ' both display as blank.
                                   l_criteria = l_criteria & "(" & l_sourceField & " IS NULL OR " & l_sourceField & "='')"
                               Else
                                   ' Single quotes are doubled so the value stays one SQL literal;
                                   ' O'Neil becomes 'O''Neil'.
                                   l_criteria = l_criteria & "(" & l_sourceField & "='" & Replace(_drillDownValue, "'", "''") & "')"
                               End If
                       End Select
                   Else
                       l_customFilter = True
                   End If
               End If
               ' Opens the header data set read-only with the combined criteria; GetDataTable then
               ' walks the same header section as its reader.
               l_dataObject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omReadOnly, l_criteria, 0, "", EvmeVio.OpenOptionsEnum.ooDefault, Reflection.Missing.Value, False)

               ' Rows are read on the calling thread; only column creation and binding are
               ' marshalled to the grid's thread.
               Dim table As System.Data.DataTable = GetDataTable(app, l_dataObjectInfo, l_header, l_customFilter, l_member)
               If _dataGrid.InvokeRequired Then
                   ' Invoke blocks until binding finishes, so the tick count is reset and True
                   ' returned only after the grid shows the new table.
                   _dataGrid.Invoke(New BindDataGridDelegate(AddressOf BindDataGrid), New Object() {table})
               Else
                   BindDataGrid(table)
               End If

               Me._autoRefreshTickCount = 0
               Return True
           End If
       End Function

	''' <summary>
	''' SaveGridSettings with its defaults writes to file, and only if the view was customized.
	''' </summary>
	Public Sub Detach() Implements IIndicator.Detach
		'Store values that can be changed in design-time, to be sure the
		'saved definition is correct
		SaveGridSettings()

		_dataGrid.Dispose()
		' Every later call that touches the grid needs Attach or Deserialize to create a new
		' control first.
		_dataGrid = Nothing
	End Sub

	''' <summary>
	''' Tests the current row's date member against the drill-down bucket in memory. Any combination
	''' that no branch returns, such as a value with an empty drill-down or the reverse, yields the
	''' Boolean default, False.
	''' </summary>
	Private Function CheckDatePartCustomFilter(ByVal dataObjectInfo As DataObjectInfo, ByVal customFilterMember As EvmeVio.IMember) As Boolean
		Dim l_dateValue As Object = GetValue(customFilterMember)
		Dim l_datePartValue As Date

		' A null member gives Nothing from GetValue, and CStr turns that into "", so null dates
		' take this branch.
		If CStr(l_dateValue) = "" Then
			If _drillDownValue = "" Then
				' An empty date only matches the empty bucket, and then, for a member of a
				' related section, only when the related row's value is null.
				Return customFilterMember.Section.RelationMember Is Nothing OrElse customFilterMember.Section.RelationMember.Value.IsNull
			End If
		ElseIf _drillDownValue <> "" Then
			' Converts the formatted display value back to a Date with the current culture.
			l_datePartValue = CDate(l_dateValue)
			Select Case dataObjectInfo.DateSplitFunction
				Case DateSplitFunction.None
					' Without a split, the whole date text is compared case-insensitively with the
					' drill-down value.
					Return (String.Compare(CStr(CDate(l_datePartValue)), _drillDownValue, True, System.Globalization.CultureInfo.InvariantCulture) = 0)
				Case DateSplitFunction.Year
					Return (DatePart(DateInterval.Year, CDate(l_datePartValue)).CompareTo(CInt(_drillDownValue)) = 0)
				Case DateSplitFunction.YearQuarter
					' YearQuarter reads the year from the left four characters and the quarter
					' from the last one; "2023Q2" matches any date in April to June 2023.
					Return (DatePart(DateInterval.Year, l_datePartValue).CompareTo(CInt(Left(_drillDownValue, 4))) = 0 _
						And DatePart(DateInterval.Quarter, l_datePartValue).CompareTo(CInt(Right(_drillDownValue, 1))) = 0)
				Case DateSplitFunction.YearMonth
					Return (DatePart(DateInterval.Year, l_datePartValue).CompareTo(CInt(Left(_drillDownValue, 4))) = 0 _
						And DatePart(DateInterval.Month, l_datePartValue).CompareTo(CInt(Right(_drillDownValue, 2))) = 0)
				Case DateSplitFunction.YearMonthDay
					Return (CDate(l_datePartValue).Date.CompareTo(CDate(_drillDownValue)) = 0)
				Case DateSplitFunction.YearWeek
					' DatePart uses its default week rules (weeks starting Sunday, week 1
					' containing 1 January), so "2023-05" means year 2023, week 5 under those
					' rules.
					Return (DatePart(DateInterval.Year, l_datePartValue).CompareTo(CInt(Left(_drillDownValue, 4))) = 0 _
						And DatePart(DateInterval.WeekOfYear, l_datePartValue).CompareTo(CInt(Right(_drillDownValue, 2))) = 0)
				Case DateSplitFunction.Quarter
					Return (DatePart(DateInterval.Quarter, l_datePartValue).CompareTo(CInt(_drillDownValue)) = 0)
				Case DateSplitFunction.Month
					Return (DatePart(DateInterval.Month, l_datePartValue).CompareTo(CInt(_drillDownValue)) = 0)
				Case DateSplitFunction.MonthDay
					' MonthDay "04-15", or "0415", matches 15 April in any year.
					Return (DatePart(DateInterval.Month, l_datePartValue).CompareTo(CInt(Left(_drillDownValue, 2))) = 0 _
						And DatePart(DateInterval.Day, l_datePartValue).CompareTo(CInt(Right(_drillDownValue, 2))) = 0)
				Case DateSplitFunction.Week
					Return (DatePart(DateInterval.WeekOfYear, l_datePartValue).CompareTo(CInt(_drillDownValue)) = 0)
				Case DateSplitFunction.Day
					Return (DatePart(DateInterval.Day, l_datePartValue).CompareTo(CInt(_drillDownValue)) = 0)
				Case DateSplitFunction.Hour
					Return (DatePart(DateInterval.Hour, l_datePartValue).CompareTo(CInt(_drillDownValue)) = 0)
				Case DateSplitFunction.Time
					' Time "09:30", or "0930", matches hour 9 and minute 30 of any day.
					Return (DatePart(DateInterval.Hour, l_datePartValue).CompareTo(CInt(Left(_drillDownValue, 2))) = 0 _
						And DatePart(DateInterval.Minute, l_datePartValue).CompareTo(CInt(Right(_drillDownValue, 2))) = 0)
			End Select
		End If
	End Function

	Public Function Serialize(ByVal element As System.Xml.XmlElement) As System.Xml.XmlElement Implements IIndicator.Serialize
		Return Serialize(element, True)
	End Function

	''' <summary>
	''' Writes the identity, title, interval and version as attributes and adds one child element
	''' for the data source named after its mode; with no data source, no child is written.
	''' </summary>
	Public Function Serialize(ByVal element As System.Xml.XmlElement, ByVal serializeData As Boolean) As System.Xml.XmlElement Implements IIndicator.Serialize
		With element
			.SetAttribute("ID", _id)
			.SetAttribute("Title", _title)
			.SetAttribute("RefreshInterval", _refreshInterval)
			.SetAttribute("Version", DataGridVersion)

			Select Case DataSourceMode
				Case DataBindingMode.FreeQueryMode
					.AppendChild(_dataSource.Serialize(element.OwnerDocument.CreateElement("FreeQueryInfo")))
				Case DataBindingMode.DataObjectMode
					.AppendChild(_dataSource.Serialize(element.OwnerDocument.CreateElement("DataObjectInfo")))
			End Select
		End With

		Return element
	End Function

	Public Function Deserialize(ByVal element As System.Xml.XmlElement) As Boolean Implements IIndicator.Deserialize
		Return Deserialize(element, True)
	End Function

	''' <summary>
	''' Attributes are applied first, then a new grid is created, then the data source child is
	''' read; if several source elements appear, the last one wins.
	''' </summary>
	Public Function Deserialize(ByVal element As System.Xml.XmlElement, ByVal deserializeData As Boolean) As Boolean Implements IIndicator.Deserialize
		For Each l_attribute As XmlAttribute In element.Attributes
			Select Case l_attribute.Name
				Case "ID"
					_id = l_attribute.Value
				Case "Title"
					_title = l_attribute.Value
				Case "RefreshInterval"
					' The attribute text is converted implicitly to Integer, so it has to hold
					' numeric text.
					_refreshInterval = l_attribute.Value
			End Select
		Next

		' Must come before SetDataGridProperties, because SetTitle adds its label to the grid's
		' controls.
		CreateDataGrid()
		For Each l_node As XmlElement In element.ChildNodes
			Select Case l_node.Name
				Case "FreeQueryInfo"
					' Created with an empty query and then filled from the element.
					_dataSource = New FreeQueryInfo("")
					With CType(_dataSource, FreeQueryInfo)
						.Deserialize(l_node)
					End With
				Case "DataObjectInfo"
					_dataSource = New DataObjectInfo
					With CType(_dataSource, DataObjectInfo)
						.Deserialize(l_node)
					End With
			End Select
		Next
		SetDataGridProperties()

		Return True
	End Function

	Public Property ID() As String
		Get
			Return _id
		End Get
		Set(ByVal Value As String)
			_id = Value
		End Set
	End Property

	Public Property Title() As String
		Get
			Return _title
		End Get
		Set(ByVal Value As String)
			_title = Value
		End Set
	End Property

	Public Property DataSource() As IDataSource
		Get
			Return _dataSource
		End Get
		Set(ByVal Value As IDataSource)
			_dataSource = Value
		End Set
	End Property

	Public ReadOnly Property DataSourceMode() As DataBindingMode
		Get
			If _dataSource Is Nothing Then
				Return DataBindingMode.None
			ElseIf TypeOf _dataSource Is FreeQueryInfo Then
				Return DataBindingMode.FreeQueryMode
			Else
				Return DataBindingMode.DataObjectMode
			End If
		End Get
	End Property

	Public Property ShortTitle() As Boolean
		Get
			Return _shortTitle
		End Get
		Set(ByVal value As Boolean)
			_shortTitle = value
		End Set
	End Property

	''' <summary>
	''' Set before RefreshData or DrilldownSystemManager; both read it to build the drill-down
	''' condition.
	''' </summary>
	Public Property ChartDrilldownValue() As String
		Get
			Return _drillDownValue
		End Get
		Set(ByVal value As String)
			_drillDownValue = value
		End Set
	End Property

	''' <summary>
	''' Builds a read-only, multi-select grid with no grouping; Tag holds this indicator object.
	''' </summary>
	Private Sub CreateDataGrid()
		_dataGrid = New Janus.Windows.GridEX.GridEX
		' Translation is applied before the fixed properties below are set.
		Foundation.Instances.Resources.TranslateDataGrid(_dataGrid)

		With _dataGrid
			.Enabled = True
			.Tag = Me
			.ThemedAreas = Janus.Windows.GridEX.ThemedArea.AllAreas
			.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
			.AllowAddNew = InheritableBoolean.False
			.AllowDelete = InheritableBoolean.False
			.AllowEdit = InheritableBoolean.False
			.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
			.GroupMode = GroupMode.Disabled
			.RootTable = New GridEXTable
			.TabKeyBehavior = TabKeyBehavior.NextCell
			.ScrollBars = ScrollBars.Vertical
			.AllowRemoveColumns = InheritableBoolean.True
		End With
	End Sub

	Public Function Attach(ByVal container As System.Windows.Forms.Control) As Boolean
		' Reuses an existing grid, so attaching after Deserialize keeps its columns and data.
		If _dataGrid Is Nothing Then
			CreateDataGrid()
		End If

		If Not container Is Nothing Then
			container.Controls.Add(_dataGrid)
		End If
		Return True
	End Function

	''' <summary>
	''' Copies the definition by serializing to XML and deserializing into a new instance, which
	''' creates its own grid but no layout, data or filters. With createNewID the copy gets a braced
	''' GUID such as "{...-...}" as its ID.
	''' </summary>
	Public Function GetClone( _
	 Optional ByVal getData As Boolean = False, _
	 Optional ByVal createNewID As Boolean = False) As DataGrid
		Dim l_dataGrid As New DataGrid()
		Dim l_document As New XmlDocument()

		l_dataGrid.Deserialize(Serialize(l_document.CreateElement("DataGrid"), getData))
		If createNewID Then
			l_dataGrid.ID = System.Guid.NewGuid.ToString("B")
		End If
		Return l_dataGrid
	End Function

	''' <summary>
	''' The title and the interval are always copied, but the data source only when this instance
	''' has no grid or Compare reports a difference. dataChanged is only ever set to True, so the
	''' caller must initialise it to False.
	''' </summary>
	Public Sub CopyFromClone(ByVal dataGrid As DataGrid, ByRef dataChanged As Boolean)
		_title = dataGrid.Title
		_refreshInterval = dataGrid.AutoRefreshInterval

		'Only change the datasource when required to avoid a Requery operation that could take a long time
		If _dataGrid Is Nothing Then
			_dataSource = dataGrid.DataSource
			dataChanged = True
		ElseIf Not Me._dataSource.Compare(dataGrid.DataSource) Then
			_dataSource = dataGrid.DataSource
			dataChanged = True

			'Save current settings before assigning new Datasource
			SaveGridSettings()
			_columnsInfo = Nothing
			_dataGrid.DataSource = Nothing
		End If
	End Sub

	Public Function ApplySettings() As Boolean
		SetDataGridProperties()
		Return True
	End Function

	''' <summary>
	''' Creates the title label once, anchored top-right inside the grid, and then updates its text.
	''' The stored title is resolved for language and then parsed for dynamic placeholders; an empty
	''' result hides the label.
	''' </summary>
	Public Sub SetTitle()
		Dim l_title As String

		If _titleLabel Is Nothing Then
			_titleLabel = New System.Windows.Forms.Label
			With _titleLabel
				.AutoSize = True
				.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
				.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
				.BackColor = System.Drawing.SystemColors.Info
				.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
				.Font = New System.Drawing.Font("Tahoma", 8, System.Drawing.FontStyle.Bold)
				.Visible = False
			End With
			_dataGrid.Controls.Add(_titleLabel)
		End If

		l_title = Foundation.Instances.Application.Utils.ParseDynamicString(Foundation.Instances.Application.Languages.GetLangFromXML(_title, Nothing), RalleRix.StringFormatEnum.sfDefault, Nothing, False, Nothing, True)
		If l_title = "" Then
			_titleLabel.Visible = False
		Else
			' A short title skips both suffixes; otherwise "Sales" could become "Sales (timestamp)
			' (42)", with 42 being the grid's record count.
			If _shortTitle = False Then
				' The timestamp is added only when the application setting is on and a query has
				' already bound data.
				If CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardShowQueryResultTimeStamp)) AndAlso _lastQueryResultTimeStamp <> Nothing Then
					l_title = l_title + " (" & CStr(_lastQueryResultTimeStamp) & ")"
				End If
				' The record count is shown after every bind, whatever that setting says.
				If _lastQueryResultTimeStamp <> Nothing Then
					l_title = l_title + " (" & CStr(_dataGrid.RecordCount) & ")"
				End If
			End If

			With _titleLabel
				.ForeColor = System.Drawing.SystemColors.ControlText
				.Text = l_title
				' Places the label to the left of the vertical scrollbar; with a grid 600 wide, a
				' label 120 wide and a scrollbar 17 wide, x = 463.
				.Location = New System.Drawing.Point(_dataGrid.Width - _titleLabel.Width - SystemInformation.VerticalScrollBarWidth, 0)
				.Visible = True
			End With
		End If
	End Sub

	Private Sub SetLastQueryResult()
		' Records when data was last bound and redraws the title so the timestamp and count are
		' current.
		_lastQueryResultTimeStamp = Now
		SetTitle()
	End Sub

	Private Sub SetDataGridProperties()
		' Only refreshes the title at present.
		SetTitle()
	End Sub

	''' <summary>
	''' Force-saves the grid's current layout into memory (not to file) so the editor starts from
	''' what the user sees. If the editor reports a change, the grid is unbound, its columns are
	''' marked for rebuild, the data is refreshed and the view is flagged as customized.
	''' </summary>
	Private Sub ShowColumnsSelector()
		SaveGridSettings(False, True)

		Dim dataObjectInfo As DataObjectInfo = CType(_dataSource, DataObjectInfo)
		Dim dataObject As RalleRix.CDataObject = dataObjectInfo.DataObject
		Dim header As EvmeVio.ISection
		' No editor is shown when the data object can't be resolved.
		If dataObject Is Nothing Then Exit Sub

		header = dataObject.Sections.Header
		Dim l_changed As Boolean = _columnsInfo.ShowEditor(header, True)
		If l_changed Then
			_dataGrid.DataSource = Nothing
			_columnsCreated = False
			RefreshData()
			_viewCustomized = True
		End If
	End Sub

       ''' <summary>
       ''' Opens the configured form in the system manager, limited either to the selected grid rows
       ''' or to the whole drill-down group. ProcessingSystemManagerDrilldown keeps a second
       ''' drill-down from starting while one is in progress.
       ''' </summary>
       Friend Sub DrilldownSystemManager(ByVal selectedRowsOnly As Boolean)
           Dim l_dataObjectInfo As DataObjectInfo = CType(_dataSource, DataObjectInfo)
           Dim l_formID As String = l_dataObjectInfo.FormID
           Dim l_criteria As String = ""

           If Not Application.Instance.ProcessingSystemManagerDrilldown AndAlso AllowGridDrillDown() Then
               Application.Instance.ProcessingSystemManagerDrilldown = True

               If selectedRowsOnly Then
                   Dim l_idColumnName As String = Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDName(CType(l_dataObjectInfo.DataObject, RalleRix.CDataObject).Sections.Header)
                   Dim l_stringList As New System.Text.StringBuilder

                   For Each l_selectedItem As GridEXSelectedItem In _dataGrid.SelectedItems
                       If l_selectedItem.RowType = RowType.Record Then
                           ' The grid row's own data row is used, since sorting and grouping move
                           ' rows away from their DataTable position. The ID must convert with
                           ' CInt, so it has to be an integer value.
                           Dim l_dataRow As System.Data.DataRow = CType(l_selectedItem.GetRow.DataRow, System.Data.DataRowView).Row
                           ' Index 0 is the section ID column, which CreateTableColumns always
                           ' adds first.
                           Dim l_idField As Integer = CInt(l_dataRow(0))

                           If l_stringList.Length <> 0 Then l_stringList.Append(",")
                           l_stringList.Append(l_idField)
                       End If
                   Next

                   ' Selected IDs 3, 7 and 12 give "<id column> IN(3,7,12)"; with no record rows
                   ' selected, the criteria holds at most the ORDER BY clause.
                   If l_stringList.Length <> 0 Then l_criteria = l_idColumnName & " IN(" & l_stringList.ToString & ")"
                   If l_dataObjectInfo.OrderBy <> "" Then l_criteria = l_criteria & " ORDER BY " & l_dataObjectInfo.OrderBy
               Else
                   Dim l_dataObject As RalleRix.CDataObject = l_dataObjectInfo.DataObject
                   Dim l_header As EvmeVio.ISection = l_dataObject.Sections.Header
                   Dim l_member As EvmeVio.IMember = Foundation.Instances.Application.BusinessObjectsUtils.GetMember(l_header, l_dataObjectInfo.MemberX)

                   ' Uses the shared application instance rather than a passed-in app, and passes
                   ' only the criteria and the format to ParseDynamicString.
                   l_criteria = Foundation.Instances.Application.Utils.ParseDynamicString(l_dataObjectInfo.Criteria, RalleRix.StringFormatEnum.sfSQL)

                   Dim l_customFilter As Boolean = False
                   'Apply toolbar filters
                   If (Not _filters Is Nothing) AndAlso (Not _toolbar Is Nothing) Then
                       l_criteria = FilterUtils.ParseFilters(_toolbar, _filters, l_criteria)
                   End If

                   ' Mirrors the drill-down condition built in RefreshData so the opened form
                   ' matches the grid's rows; a change to one copy must be made in the other.
                   If Not l_member Is Nothing Then
                       If l_member.MemberType = EvmeVio.MemberTypeEnum.mDynamicMember Then
                           l_customFilter = True
                       ElseIf l_member.Section.RelationMember Is Nothing Then
                           Dim l_sourceField As String
                           Dim l_doubleValue As Double

                           'In case criteria is not empty, add an AND to combine with the comparison expression
                           If l_criteria <> "" Then l_criteria = "(" & l_criteria & ") AND "

                           l_sourceField = l_member.Section.Name & "." & l_member.SourceField
                           Select Case True
                               Case Foundation.Instances.Application.BusinessObjectsUtils.IsNumericDataType(l_member.DataType)
                                   If _drillDownValue = "" Then
                                       l_criteria = l_criteria & "(" & l_sourceField & " IS NULL)"
                                   Else
                                       l_doubleValue = Double.Parse(_drillDownValue, Globalization.NumberStyles.Currency)
                                       l_criteria = l_criteria & "(" & l_sourceField & "=" & l_doubleValue.ToString(Globalization.CultureInfo.InvariantCulture) & ")"
                                   End If
                               Case l_member.DataType = EvmeVio.DataTypeEnum.dtBoolean
                                   If CBool(_drillDownValue) Then
                                       l_criteria = l_criteria & "(" & l_sourceField & "<>0)"
                                   Else
                                       l_criteria = l_criteria & "(" & l_sourceField & "=0)"
                                   End If
                               Case l_member.DataType = EvmeVio.DataTypeEnum.dtDate, l_member.DataType = EvmeVio.DataTypeEnum.dtDateTime
                                   If _drillDownValue = "" Then
                                       l_criteria = l_criteria & "(" & l_sourceField & " IS NULL)"
                                   Else
                                       l_criteria = l_criteria + FilterUtils.GetDatePartCriteria(l_dataObjectInfo.DateSplitFunction, l_sourceField, _drillDownValue)
                                   End If
                               Case Else 'Character
                                   If _drillDownValue = "" Then
                                       l_criteria = l_criteria & "(" & l_sourceField & " IS NULL OR " & l_sourceField & "='')"
                                   Else
                                       l_criteria = l_criteria & "(" & l_sourceField & "='" & Replace(_drillDownValue, "'", "''") & "')"
                                   End If
                           End Select
                       Else
                           l_customFilter = True
                       End If
                   End If
               End If

               ' The cursor is saved and restored so the wait cursor lasts only for the call that
               ' opens the form.
               Dim l_cursor As Windows.Forms.Cursor = Windows.Forms.Cursor.Current
               Cursor.Current = Cursors.WaitCursor
               Foundation.Instances.Application.Utils.UtilsObject.ShowObjectInSystemManager(l_formID, EvmeVio.FormOpenModeEnum.fomForceCriterias, l_criteria, Nothing, False)
               Cursor.Current = l_cursor

               Application.Instance.ProcessingSystemManagerDrilldown = False
           End If
       End Sub

	''' <summary>
	''' Copies the current result of the section into a DataTable, one DataTable row per data set
	''' row that passes the in-memory filter. Columns are created on the grid's thread because
	''' CreateTableColumns reads and updates _columnsInfo, which the grid also uses.
	''' </summary>
	Private Function GetDataTable(ByVal app As RalleRix.CApplication, ByVal dataObjectInfo As DataObjectInfo, ByVal section As EvmeVio.ISection, ByVal customFilter As Boolean, ByVal customFilterMember As EvmeVio.IMember) As System.Data.DataTable
		Dim l_table As New System.Data.DataTable
		Dim l_reader As EvmeVio.IDataSet

		' The invariant locale keeps sorting and value formatting in the table independent of the
		' user's culture.
		l_table.Locale = System.Globalization.CultureInfo.InvariantCulture
		If _dataGrid.InvokeRequired Then
			_dataGrid.Invoke(New CreateTableColumnsDelegate(AddressOf CreateTableColumns), New Object() {section, l_table, app})
		Else
			CreateTableColumns(section, l_table, app)
		End If
		' The section itself serves as the reader, so MoveNext moves the same current row whose
		' member values are read below.
		l_reader = section

		While Not l_reader.EOF
			Dim l_insertRow As Boolean

			' Only rows whose drill-down member failed the SQL test in RefreshData are filtered
			' here, using each member's display value.
			If customFilter Then
				Select Case customFilterMember.DataType
					Case EvmeVio.DataTypeEnum.dtDate, EvmeVio.DataTypeEnum.dtDateTime
						l_insertRow = CheckDatePartCustomFilter(dataObjectInfo, customFilterMember)
					Case EvmeVio.DataTypeEnum.dtTime
						Dim l_enumValue As Object = GetValue(customFilterMember, app)
						' Time values match when both sides are empty or when both convert to the
						' same Double.
						If CStr(l_enumValue) = "" AndAlso _drillDownValue = "" Then
							l_insertRow = True
						Else
							l_insertRow = CStr(l_enumValue) <> "" AndAlso _drillDownValue <> "" AndAlso CDbl(l_enumValue) = CDbl(_drillDownValue)
						End If
					Case Else
						' Other types compare display text case-insensitively, so "north" matches
						' "North".
						l_insertRow = (String.Compare(CStr(GetValue(customFilterMember, app)), _drillDownValue, True, System.Globalization.CultureInfo.InvariantCulture) = 0)
				End Select
			Else
				l_insertRow = True
			End If

			If l_insertRow Then
				' The row array is filled in table column order, so values line up with the
				' columns created by CreateTableColumns.
				Dim l_row(l_table.Columns.Count - 1) As Object
				Dim l_counter As Integer = 0

				For Each l_column As System.Data.DataColumn In l_table.Columns
					Dim l_member As EvmeVio.IMember = app.BusinessObjectUtils.GetMember(section, l_column.ColumnName)

					' EOF on the member's own section means a related section has no row for this
					' record, so the cell becomes DBNull.
					If Not l_member.Section.DataSet.EOF Then
						If l_member.DataType = EvmeVio.DataTypeEnum.dtEnumDescription Then
							l_row(l_counter) = l_member.Value.FormattedValue
						Else
							l_row(l_counter) = l_member.Value.CurrentValue
						End If
					Else
						l_row(l_counter) = System.DBNull.Value
					End If
					l_counter = l_counter + 1
				Next

				l_table.Rows.Add(l_row)
			End If
			l_reader.MoveNext()
		End While

		Return l_table
	End Function

	Private Sub BindDataGrid(ByVal table As System.Data.DataTable)
		' Grid columns are built once before the first bind, so the grid uses them when the table
		' is attached.
		If Not _columnsCreated Then
			CreateGridColumns()
		End If

		_dataGrid.DataSource = table
		SetLastQueryResult()
		If _dataGrid.RowCount > 0 Then
			' Moves to the first row whenever rows exist.
			_dataGrid.Row = 0
		End If
	End Sub

	''' <summary>
	''' Returns the value as it is displayed, for in-memory drill-down comparisons. Nulls give
	''' Nothing, a related section with no row gives "", external IDs are shown through their
	''' display member and RTF is reduced to plain text.
	''' </summary>
	Private Shared Function GetValue(ByVal member As EvmeVio.IMember, Optional ByVal app As RalleRix.CApplication = Nothing) As Object
		If app Is Nothing Then app = Foundation.Instances.Application.AppObject

		' Read before any external-ID swap, so the related-row test uses the original member's
		' section.
		Dim l_relationMember As EvmeVio.IMember = member.Section.RelationMember
		Dim l_value As Object

		If member.DataType = EvmeVio.DataTypeEnum.dtExternalID Then
			member = app.BusinessObjectUtils.GetExternalIDDisplayMember(member.DataSource)
		End If

		'CR-539
		If member.DataType = EvmeVio.DataTypeEnum.dtBoolean Then
			Return GetBooleanDisplayValue(member)
		End If

		l_value = Nothing
		If l_relationMember Is Nothing Then
			If Not member.Value.IsNull Then
				If member.DataType = EvmeVio.DataTypeEnum.dtEnumDescription Then
					l_value = app.Languages.GetLangFromXML(member.Value.FormattedValue.ToString, Nothing)
				Else
					l_value = member.Value.FormattedValue
				End If
			End If
		Else
			If l_relationMember.Section.DataSet.EOF Then
				l_value = ""
			Else
				If Not l_relationMember.Value.IsNull Then
					If member.DataType = EvmeVio.DataTypeEnum.dtEnumDescription Then
						l_value = app.Languages.GetLangFromXML(member.Value.FormattedValue.ToString, Nothing)
					Else
						l_value = member.Value.FormattedValue
					End If
				End If
			End If
		End If

		' Values beginning with the RTF header are run through a RichTextBox to get their plain
		' text.
		If member.IsRTF AndAlso Not l_value Is Nothing AndAlso CStr(l_value).StartsWith("{\rtf1\") Then
			Dim l_rtfBox As New System.Windows.Forms.RichTextBox
			l_rtfBox.Rtf = CStr(l_value)
			l_value = l_rtfBox.Text
		End If

		Return l_value
	End Function

	''' <summary>
	''' A null value, or a related section with no row or a null relation value, becomes the textual
	''' False when the setting is on, or "" otherwise.
	''' </summary>
	Private Shared Function GetBooleanDisplayValue(ByVal member As EvmeVio.IMember) As String
		Dim l_isNulll As Boolean
		Dim l_boolValue As Boolean

		If member.Section.RelationMember Is Nothing Then
			If member.Value.IsNull Then
				l_isNulll = True
			Else
				l_boolValue = CBool(member.Value.CurrentValue)
			End If
		Else
			If member.Section.RelationMember.Section.DataSet.EOF OrElse member.Section.RelationMember.Value.IsNull Then
				l_isNulll = True
			Else
				l_boolValue = CBool(member.Value.CurrentValue)
			End If
		End If

		If l_isNulll Then
			If CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasShowFalseInsteadOfNullInQuickList)) Then
				Return Foundation.Instances.Application.Utils.UtilsObject.Boolean2Textual(False)
			Else
				Return ""
			End If
		Else
			Return Foundation.Instances.Application.Utils.UtilsObject.Boolean2Textual(l_boolValue)
		End If

	End Function

	''' <summary>
	''' Rebuilds the grid's columns from _columnsInfo in position order, for visible allowed members
	''' only. Each column is keyed by the member's FullName, which also names the DataTable column,
	''' so data binds by name; the ID column in the table gets no grid column here.
	''' </summary>
	Private Sub CreateGridColumns()
		Dim l_containsAggregate As Boolean
		Dim l_master As DataObjectInfo = CType(_dataSource, DataObjectInfo)

		_dataGrid.RootTable.Columns.Clear()
		_columnsInfo.SortByPosition()
		For Each l_columnInfo As DynaGridLib.CColumnInfo In _columnsInfo
			If l_columnInfo.Visible Then
				Dim l_member As EvmeVio.IMember = l_columnInfo.Member

				If AllowMember(l_member) Then
					Dim l_column As Janus.Windows.GridEX.GridEXColumn = _dataGrid.RootTable.Columns.Add(l_member.FullName, , Janus.Windows.GridEX.EditType.NoEdit)
					Dim l_caption As String

					' An explicit output format wins; without one, dates use year-month-day and
					' times use the mask from Utils.
					If l_member.OutputFormat = "" Then
						'Special formatting
						Select Case l_member.DataType
							Case EvmeVio.DataTypeEnum.dtDate
								l_column.FormatString = "yyyy-MM-dd"
							Case EvmeVio.DataTypeEnum.dtDateTime
								l_column.FormatString = "yyyy-MM-dd HH:mm:ss"
							Case EvmeVio.DataTypeEnum.dtTime
								l_column.FormatString = Utils.Mask(EvmeVio.DataTypeEnum.dtTime, "")
						End Select
					Else
						l_column.FormatString = l_member.OutputFormat
					End If

					' Numeric columns are right-aligned unless they hold external IDs.
					If l_member.DataType <> EvmeVio.DataTypeEnum.dtExternalID Then
						'Numeric field
						If Foundation.Instances.Application.BusinessObjectsUtils.IsNumericDataType(l_member.DataType) Then
							l_column.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
						End If
					End If

					l_caption = l_member.Description
					' Members of related sections get the relation's description as a prefix, such
					' as "Customer - Name".
					If Not l_member.Section.RelationMember Is Nothing Then
						l_caption = l_member.Section.RelationMember.Description & " - " & l_caption
					End If
					l_column.Caption = l_caption

					' For example, a stored width of 1500 twips gives 100 pixels.
					l_column.Width = l_columnInfo.Width / TwipByPixel

					'Default aggregate function handling
					If _allowDefaultAggregateFunction Then
						' Applies to the MemberY column, or to the MemberX column when counting.
						' With SummaryType Sum and a MemberY column, that column gets daeSum, and
						' the value stored in the column info is kept when the layout is saved.
						If (String.Compare(l_member.FullName, l_master.MemberY, True, System.Globalization.CultureInfo.InvariantCulture) = 0) Or _
						   (l_master.SummaryType = SummaryType.Count _
						AndAlso String.Compare(l_member.FullName, l_master.MemberX, True, System.Globalization.CultureInfo.InvariantCulture) = 0) Then

							Select Case l_master.SummaryType
								Case SummaryType.Average
									l_columnInfo.AggregateFunction = DynaGridLib.DynaAggregateEnum.daeAvg
								Case SummaryType.Count
									l_columnInfo.AggregateFunction = DynaGridLib.DynaAggregateEnum.daeCount
								Case SummaryType.Maximum
									l_columnInfo.AggregateFunction = DynaGridLib.DynaAggregateEnum.daeMax
								Case SummaryType.Minimum
									l_columnInfo.AggregateFunction = DynaGridLib.DynaAggregateEnum.daeMin
								Case SummaryType.Sum
									l_columnInfo.AggregateFunction = DynaGridLib.DynaAggregateEnum.daeSum
							End Select
						End If
					End If

					l_column.AggregateFunction = GetAggregateFunctionValue(l_columnInfo.AggregateFunction)
					' A count is shown without the column's format string, since a date or
					' currency format would not fit a count.
					If l_column.AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Count Then
						l_column.TotalFormatString = ""
					Else
						l_column.TotalFormatString = l_column.FormatString
					End If
					If l_column.AggregateFunction <> Janus.Windows.GridEX.AggregateFunction.None Then l_containsAggregate = True
				End If
			End If
		Next

		' Group totals are shown only when at least one column has an aggregate.
		If l_containsAggregate Then
			_dataGrid.GroupTotals = GroupTotals.ExpandedGroups
		Else
			_dataGrid.GroupTotals = GroupTotals.Never
		End If
		RestoreSortAndGroupSettings()

		_columnsCreated = True
	End Sub

	Private Delegate Sub CreateTableColumnsDelegate(ByVal section As EvmeVio.ISection, ByVal table As System.Data.DataTable, ByVal app As RalleRix.CApplication)
	''' <summary>
	''' On first use it loads the saved layout for this section and _id, or resets to defaults and
	''' allows default aggregates. Later calls re-resolve each column's member by name against the
	''' given section, which can belong to a different app object than the one that loaded the
	''' layout.
	''' </summary>
	Private Sub CreateTableColumns(ByVal section As EvmeVio.ISection, ByVal table As System.Data.DataTable, ByVal app As RalleRix.CApplication)
		If _columnsInfo Is Nothing Then
			_columnsInfo = New DynaGridLib.CColumnsInfo
			_columnsInfo.Mode = DynaGridLib.ColumnsInfoMode.cimDashboard
			If Not _columnsInfo.Load(section, _id, True) Then
				_columnsInfo.Reset(section)

				'In case there is no config info, use defaults
				_allowDefaultAggregateFunction = True
			End If
		Else
			' Map the columns, used e.g. after a DataGrid Refresh has taken place
			For Each l_columnInfo As DynaGridLib.CColumnInfo In _columnsInfo
				l_columnInfo.Member = app.BusinessObjectUtils.GetMember(section, l_columnInfo.Name)
			Next
		End If
		_columnsInfo.SortByPosition()


		'Add a column with the section ID so the data can selected after it is
		'printed/imported into a spreadsheet
		table.Columns.Add(app.BusinessObjectUtils.GetSectionIDName(section))
		For Each l_columnInfo As DynaGridLib.CColumnInfo In _columnsInfo
			If l_columnInfo.Visible Then
				Dim l_member As EvmeVio.IMember = l_columnInfo.Member
				If AllowMember(l_member) Then
					Dim l_type As System.Type	'With 17450, enumdesc must be returned as text (no longer as int)

					' Boolean columns get the database type mapped for enum descriptions, not a
					' Boolean type.
					If l_member.DataType = EvmeVio.DataTypeEnum.dtBoolean Then
						l_type = Foundation.Instances.Application.Database.GetDataType(EvmeVio.DataTypeEnum.dtEnumDescription)
					Else
						l_type = Foundation.Instances.Application.Database.GetDataType(l_member.DataType)
					End If
					table.Columns.Add(l_member.FullName, l_type)
				End If
			End If
		Next
	End Sub

	Private Shared Function AllowMember(ByVal member As EvmeVio.IMember) As Boolean
		' Hidden members and ext members are left out of both the table and the grid, so the two
		' stay aligned.
		Return (Not member.Hidden AndAlso member.MemberType <> EvmeVio.MemberTypeEnum.mExtMember)
	End Function

	''' <summary>
	''' Any value without a case falls through and returns the enum's default value.
	''' </summary>
	Private Shared Function GetAggregateFunctionValue(ByVal aggregateFunction As DynaGridLib.DynaAggregateEnum) As Janus.Windows.GridEX.AggregateFunction
		' CR-440 Max/Min function
		Select Case aggregateFunction
			Case DynaGridLib.DynaAggregateEnum.daeAvg
				Return Janus.Windows.GridEX.AggregateFunction.Average
			Case DynaGridLib.DynaAggregateEnum.daeCount
				Return Janus.Windows.GridEX.AggregateFunction.Count
			Case DynaGridLib.DynaAggregateEnum.daeMax
				Return Janus.Windows.GridEX.AggregateFunction.Max
			Case DynaGridLib.DynaAggregateEnum.daeMin
				Return Janus.Windows.GridEX.AggregateFunction.Min
			Case DynaGridLib.DynaAggregateEnum.daeStdDev
				Return Janus.Windows.GridEX.AggregateFunction.StdDev
			Case DynaGridLib.DynaAggregateEnum.daeSum
				Return Janus.Windows.GridEX.AggregateFunction.Sum
			Case DynaGridLib.DynaAggregateEnum.agvFunctionVariance
				Return Janus.Windows.GridEX.AggregateFunction.Var
		End Select
	End Function

	''' <summary>
	''' Returns Nothing when no grid column has the key; the restore loops use this to skip column
	''' infos that have no grid column.
	''' </summary>
	Private Function GetColumnFromKey(ByVal key As String) As Janus.Windows.GridEX.GridEXColumn
		For Each l_column As Janus.Windows.GridEX.GridEXColumn In _dataGrid.RootTable.Columns
			If l_column.Key = key Then
				Return l_column
			End If
		Next
	End Function

	''' <summary>
	''' Clears the grid's sort keys and groups and rebuilds them from the 1-based SortPosition and
	''' GroupPosition values, where 0 means none. Sorting the column infos first makes the keys and
	''' groups come back in their saved order.
	''' </summary>
	Private Sub RestoreSortAndGroupSettings()
		Dim l_table As Janus.Windows.GridEX.GridEXTable = _dataGrid.RootTable

		l_table.SortKeys.Clear()
		l_table.Groups.Clear()

		_columnsInfo.SortBySortPosition()
		For Each l_columnInfo As DynaGridLib.CColumnInfo In _columnsInfo
			If l_columnInfo.Visible AndAlso l_columnInfo.SortPosition > 0 Then
				Dim l_sortKey As Janus.Windows.GridEX.GridEXSortKey = New Janus.Windows.GridEX.GridEXSortKey
				Dim l_column As Janus.Windows.GridEX.GridEXColumn = GetColumnFromKey(l_columnInfo.Name)

				If l_column Is Nothing Then
					Continue For
				End If

				Select Case l_columnInfo.SortOrder
					Case DynaGridLib.DynaSortDirectionEnum.dsdeAscending
						l_sortKey.SortOrder = Janus.Windows.GridEX.SortOrder.Ascending
					Case DynaGridLib.DynaSortDirectionEnum.dsdeDescending
						l_sortKey.SortOrder = Janus.Windows.GridEX.SortOrder.Descending
				End Select
				l_sortKey.Column = l_table.Columns.Item(l_columnInfo.Name)
				_dataGrid.RootTable.SortKeys.Add(l_sortKey)
			End If
		Next

		_columnsInfo.SortByGroupPosition()
		For Each l_columnInfo As DynaGridLib.CColumnInfo In _columnsInfo
			If l_columnInfo.Visible AndAlso l_columnInfo.GroupPosition > 0 Then
				Dim l_group As Janus.Windows.GridEX.GridEXGroup = New Janus.Windows.GridEX.GridEXGroup
				Dim l_column As Janus.Windows.GridEX.GridEXColumn = GetColumnFromKey(l_columnInfo.Name)

				If l_column Is Nothing Then
					Continue For
				End If

				' Groups reuse the single SortOrder field, which SaveGridSettings fills from the
				' group when a column is grouped.
				Select Case l_columnInfo.SortOrder
					Case DynaGridLib.DynaSortDirectionEnum.dsdeAscending
						l_group.SortOrder = Janus.Windows.GridEX.SortOrder.Ascending
					Case DynaGridLib.DynaSortDirectionEnum.dsdeDescending
						l_group.SortOrder = Janus.Windows.GridEX.SortOrder.Descending
				End Select
				l_group.Column = l_table.Columns.Item(l_columnInfo.Name)
				_dataGrid.RootTable.Groups.Add(l_group)
			End If
		Next
	End Sub

	''' <summary>
	''' Only when the view was customized or force is set, it clears every column info and copies
	''' each grid column's visibility, position, width and sort or group state back into it. Columns
	''' missing from the grid stay invisible. saveFile False keeps the result in memory only.
	''' </summary>
	Private Sub SaveGridSettings(Optional ByVal saveFile As Boolean = True, Optional ByVal force As Boolean = False)
		If _viewCustomized Or force Then
			'Reset visibility flags, sort keys and positions in memory
			For Each l_columnInfo As DynaGridLib.CColumnInfo In _columnsInfo
				With l_columnInfo
					.Visible = False
					.SortOrder = 0
					.SortPosition = 0
					.GroupPosition = 0
					.IsSearchColumn = False
				End With
			Next

			For Each l_column As Janus.Windows.GridEX.GridEXColumn In _dataGrid.RootTable.Columns
				Dim l_columnInfo As DynaGridLib.CColumnInfo = _columnsInfo.get_ItemByName(l_column.Key)

				With l_columnInfo
					.Visible = l_column.Visible
					.Position = l_column.Position
					.Width = l_column.Width * TwipByPixel
					If Not l_column.SortKey Is Nothing Then
						Select Case l_column.SortKey.SortOrder
							Case SortOrder.Ascending
								.SortOrder = DynaGridLib.DynaSortDirectionEnum.dsdeAscending
							Case SortOrder.Descending
								.SortOrder = DynaGridLib.DynaSortDirectionEnum.dsdeDescending
						End Select
						' Positions are stored 1-based, so the second sort key, with index 1,
						' becomes SortPosition 2.
						.SortPosition = l_column.SortKey.Index + 1
					End If

					If Not l_column.Group Is Nothing Then
						.GroupPosition = l_column.Group.Index + 1
						' For grouped columns the group's direction overwrites the sort key's
						' direction in the shared field.
						Select Case l_column.Group.SortOrder
							Case SortOrder.Ascending
								.SortOrder = DynaGridLib.DynaSortDirectionEnum.dsdeAscending
							Case SortOrder.Descending
								.SortOrder = DynaGridLib.DynaSortDirectionEnum.dsdeDescending
						End Select
					End If
				End With
			Next

			' Saved against the header section and _id, the same pair CreateTableColumns loads
			' from.
			If saveFile Then _columnsInfo.Save(CType(_dataSource, DataObjectInfo).DataObject.Sections.Header, _id, True)
			_viewCustomized = False
			' Once a layout exists, default aggregates are no longer applied over it.
			_allowDefaultAggregateFunction = False
		End If
	End Sub

	Private Function AllowGridDrillDown() As Boolean
		' Drill-down is possible only when the data object info names a form to open.
		Return CType(_dataSource, DataObjectInfo).FormID <> ""
	End Function

	Public Sub InitFilters(ByVal toolBar As Janus.Windows.UI.CommandBars.UICommandBar, ByVal filters As FiltersCollection)
		' RefreshData and DrilldownSystemManager use these only when both are set.
		_toolbar = toolBar
		_filters = filters
	End Sub

       Private Sub _dataGrid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dataGrid.GotFocus
           If Not _highlighted Then
               RaiseEvent Selected(Me)
           End If
       End Sub

       Private Sub _dataGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dataGrid.LostFocus
           RaiseEvent Unselected(Me)
       End Sub

       Private Sub _dataGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dataGrid.DoubleClick
           ' A double-click on a cell drills into the selected rows.
           If _dataGrid.HitTest() = GridArea.Cell Then DrilldownSystemManager(True)
       End Sub

       Private Sub _dataGrid_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dataGrid.MouseUp
           ' Right-click handling: header, background or empty area offers the column selector
           ' once columns exist and the call is on the UI thread, a cell offers the two drill-down
           ' commands when a form is configured, and any other area is handed to the container
           ' through ShowContextualMenu.
           If e.Button = Windows.Forms.MouseButtons.Right Then
               Select Case _dataGrid.HitTest(e.X, e.Y)
                   Case GridArea.None, GridArea.Background, GridArea.ColumnsHeader
                       If _columnsCreated AndAlso Not _dataGrid.InvokeRequired Then
                           Dim l_mainContextMenu As New Tordezo.Common.Components.ContextMenu(Janus.Windows.UI.VisualStyle.Office2003)
                           Dim l_activeCommand As Janus.Windows.UI.CommandBars.UICommand
                           Dim l_commandKey As String

                           l_mainContextMenu.AddCommand(Foundation.Instances.Resources.GetText(Lang.ColumnsSelector, "Common"), "ColumnsSelector")
                           l_activeCommand = l_mainContextMenu.Show()

                           If Not l_activeCommand Is Nothing Then
                               l_commandKey = l_activeCommand.Key
                               Select Case l_commandKey
                                   Case "ColumnsSelector"
                                       ShowColumnsSelector()
                               End Select
                           End If
                       End If
                   Case GridArea.Cell
                       If AllowGridDrillDown() Then
                           Dim l_mainContextMenu As New Tordezo.Common.Components.ContextMenu(Janus.Windows.UI.VisualStyle.Office2003)
                           Dim l_activeCommand As Janus.Windows.UI.CommandBars.UICommand
                           Dim l_commandKey As String

                           l_mainContextMenu.AddCommand(System.String.Format(Foundation.Instances.Resources.GetText(Lang.ShowInX, "Common"), Foundation.Instances.Application.SystemManagerTitle), _
                            "DrillDownSelected")
                           l_mainContextMenu.AddCommand(System.String.Format(Foundation.Instances.Resources.GetText(Lang.ShowGroupInX, "Common"), Foundation.Instances.Application.SystemManagerTitle), _
                            "DrillDownAll")
                           l_activeCommand = l_mainContextMenu.Show()

                           If Not l_activeCommand Is Nothing Then
                               l_commandKey = l_activeCommand.Key

                               If l_commandKey = "DrillDownSelected" Then
                                   DrilldownSystemManager(True)
                               ElseIf l_commandKey = "DrillDownAll" Then
                                   DrilldownSystemManager(False)
                               End If
                           End If
                       End If

                   Case Else
                       RaiseEvent ShowContextualMenu(Me)

               End Select
           End If
       End Sub

       Private Sub _dataGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dataGrid.KeyDown
           Select Case e.KeyCode
               ' F12 collapses and F11 expands all groups; the key is then forwarded in every
               ' case.
               Case System.Windows.Forms.Keys.F12
                   _dataGrid.CollapseGroups()
               Case System.Windows.Forms.Keys.F11
                   _dataGrid.ExpandGroups()
           End Select

           RaiseEvent KeyDown(sender, e)
       End Sub

	Private Sub _dataGrid_ColumnMoved(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles _dataGrid.ColumnMoved
		' This handler and the four that follow flag the view as customized, so Detach and
		' CopyFromClone save the user's layout.
		_viewCustomized = True
	End Sub

	Private Sub _dataGrid_ColumnVisibleChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles _dataGrid.ColumnVisibleChanged
		_viewCustomized = True
	End Sub

	Private Sub _dataGrid_SizingColumn(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.SizingColumnEventArgs) Handles _dataGrid.SizingColumn
		_viewCustomized = True
	End Sub

	Private Sub _dataGrid_GroupsChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.GroupsChangedEventArgs) Handles _dataGrid.GroupsChanged
		_viewCustomized = True
	End Sub

	Private Sub _dataGrid_SortKeysChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dataGrid.SortKeysChanged
		_viewCustomized = True
	End Sub

	''' <summary>
	''' Used by RefreshData to marshal binding onto the grid's thread when the refresh runs
	''' elsewhere.
	''' </summary>
	Private Delegate Sub BindDataGridDelegate(ByVal table As System.Data.DataTable)

End Class
