' Runs a modal dialog for editing a ChartLimitsCollection in a grid. Display copies the limits
' into a DataTable, and the Load handler binds that table to the grid and sets up the level
' column. The edited rows are copied back into the collection only when OK passes validation.
Imports Tordezo.Foundation

Public Partial Class ChartLimitsEditor
	Inherits Tordezo.Core.TranslatableForm

#Region ". Fields .  "

	''' <summary>
	''' Must match the order in which GetDataTable adds columns; the headers are translated text, so
	''' every lookup uses these indexes.
	''' </summary>
	Private Const ColStart As Integer = 0
	Private Const ColEnd As Integer = 1
	Private Const ColLevel As Integer = 2

	''' <summary>
	''' Set only by OKButton_Click after validation passes; Display reads it once the dialog has
	''' closed, so Escape or closing the window leaves it False.
	''' </summary>
	Private _saved As Boolean
	Private _dataTable As DataTable

#End Region

#Region ". Construction "

	Public Sub New()
		InitializeComponent()
	End Sub

#End Region

#Region ". Public  Methods ."

	''' <summary>
	''' Returns True and replaces the collection's contents only when the user confirmed; the form
	''' is disposed before returning, so each instance can be shown once.
	''' </summary>
	Friend Function Display(ByVal limits As ChartLimitsCollection) As Boolean
		_dataTable = GetDataTable(limits)
		Me.ShowDialog()
		Me.Dispose()
		If _saved Then
			TransferValues(limits)
			Return True
		End If
		Return False
	End Function

	''' <summary>
	''' Clears the collection and rebuilds it from the table rows in order, so it ends up holding
	''' new ChartLimit objects; the level cell goes through Integer to the enum.
	''' </summary>
	Private Sub TransferValues(ByVal limits As ChartLimitsCollection)
		limits.Clear()
		For Each limitRow As DataRow In _dataTable.Rows
			Dim limit As New ChartLimit
			limit.LimitStart = CDbl(limitRow(ColStart))
			limit.LimitEnd = CDbl(limitRow(ColEnd))
			limit.Level = CType(CInt(limitRow(ColLevel)), LimitLevel)
			limits.Add(limit)
		Next
	End Sub

#End Region

#Region ". Private Methods  .  "

	Private Sub InitGrid()
		With LimitsGrid
			.GroupByBoxVisible = False
			.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
			.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
			.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
			.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
			.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.CellText
			.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
			.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
		End With
	End Sub

	''' <summary>
	''' Runs after RetrieveStructure because it looks up the level column by index. Each value list
	''' item's image index, 0 to 4, points at the flag added in the same position, and new rows
	''' default to Level1.
	''' </summary>
	Private Sub InitGridColumns()
		With LimitsGrid.RootTable.Columns(ColLevel)
			.EditType = Janus.Windows.GridEX.EditType.DropDownList
			.HasValueList = True
			With LimitsGrid.InternalImageList.Images
				.Add(ChartUtils.GetFlag(LimitLevel.Level1))
				.Add(ChartUtils.GetFlag(LimitLevel.Level2))
				.Add(ChartUtils.GetFlag(LimitLevel.Level3))
				.Add(ChartUtils.GetFlag(LimitLevel.Level4))
				.Add(ChartUtils.GetFlag(LimitLevel.Level5))
			End With
			.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(LimitLevel.Level1, _
			   Instances.Resources.GetText(Lang.Level1, "Common"), 0))
			.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(LimitLevel.Level2, _
			   Instances.Resources.GetText(Lang.Level2, "Common"), 1))
			.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(LimitLevel.Level3, _
			   Instances.Resources.GetText(Lang.Level3, "Common"), 2))
			.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(LimitLevel.Level4, _
			   Instances.Resources.GetText(Lang.Level4, "Common"), 3))
			.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(LimitLevel.Level5, _
			   Instances.Resources.GetText(Lang.Level5, "Common"), 4))
			.DefaultValue = LimitLevel.Level1
		End With
	End Sub

''' <summary>
''' The Start and End columns accept nulls, which ValidateData catches; the level column refuses
''' them.
''' </summary>
Private Shared Function GetDataTable(ByVal limits As ChartLimitsCollection) As DataTable
	Dim dataTable As New DataTable
	dataTable.Locale = System.Globalization.CultureInfo.InvariantCulture
	dataTable.Columns.Add(Instances.Resources.GetText(Lang.LimitStart, "Common"), GetType(Double)) ' column at index = 0
	dataTable.Columns.Add(Instances.Resources.GetText(Lang.LimitEnd, "Common"), GetType(Double)) ' column at index = 1
	With dataTable.Columns.Add(Instances.Resources.GetText(Lang.Limit, "Common"), GetType(Double)) ' column at index = 2
		.AllowDBNull = False
	End With
	For Each limit As ChartLimit In limits
		Dim values(2) As Object
		values(0) = limit.LimitStart
		values(1) = limit.LimitEnd
		values(2) = limit.Level
		dataTable.Rows.Add(values)
	Next
	Return dataTable
	End Function

	''' <summary>
	''' Stops at the first row missing a start or end value, shows a message and returns False, so
	''' the dialog stays open.
	''' </summary>
	Private Function ValidateData() As Boolean
		For Each limitRow As DataRow In _dataTable.Rows
			If IsDBNull(limitRow(ColStart)) Or IsDBNull(limitRow(ColEnd)) Then
				MessageBox.Show(Instances.Resources.GetText(Lang.LimitsMustBeSpecifiedForEachRow, "Common"), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
				Return False
			End If
		Next
		Return True
	End Function

#End Region

#Region ". Event Handlers ."

	''' <summary>
	''' The table must be bound and its structure retrieved before InitGridColumns looks up the
	''' level column.
	''' </summary>
	Private Sub ChartLimitsEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Instances.Application.Utils.InitializeForm(Me, "Common")
		Instances.Application.Utils.RestoreWindowSettings(Me, "Dashboard\Limits Editor")
		InitGrid()
		LimitsGrid.DataSource = _dataTable
		LimitsGrid.RetrieveStructure()
		InitGridColumns()
	End Sub

	Private Sub ChartLimitsEditor_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		Instances.Application.Utils.SaveWindowSettings(Me, "Dashboard\Limits Editor")
	End Sub

	Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
		If ValidateData() Then
			_saved = True
			Me.Close()
		End If
	End Sub

	Private Sub LimitsGrid_CellValueChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles LimitsGrid.CellValueChanged
		LimitsGrid.Refresh()
	End Sub

	''' <summary>
	''' Escape closes without saving only while the grid reports no changes. Delete is marked
	''' handled on the level column, whose table column does not allow null.
	''' </summary>
	Private Sub LimitsGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LimitsGrid.KeyDown
		Select Case e.KeyCode
			Case Keys.Escape
				If Not LimitsGrid.DataChanged Then
					Me.Close()
				End If
			Case Keys.Delete
				If e.KeyCode = Keys.Delete AndAlso Not LimitsGrid.CurrentColumn Is Nothing AndAlso LimitsGrid.CurrentColumn.Index = ColLevel Then
					e.Handled = True
				End If
		End Select
	End Sub

	''' <summary>
	''' Puts the cursor in the start column of a newly added row.
	''' </summary>
	Private Sub LimitsGrid_RecordAdded(ByVal sender As Object, ByVal e As EventArgs) Handles LimitsGrid.RecordAdded
		LimitsGrid.Col = ColStart
	End Sub

#End Region

End Class
