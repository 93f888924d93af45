' Fills the collection with dashboard layouts read from the DynaDashboardLayouts table. Every Load
' overload passes its arguments to the three-argument version, which adds the rows to any items
' the collection already holds. Each row is wrapped in a Layout, and only those the current user
' may view are kept.
Imports Tordezo.Foundation.Instances.Application.Database
Imports Tordezo.Foundation.Instances.Application.Security
Imports Tordezo.Foundation.Instances

Public Class LayoutsCollection
	Inherits CollectionBase

	' Exposes the collection items
	Public Overloads Default Property Item(ByVal index As Integer) As Layout
		Get
			Return CType(InnerList.Item(index), Layout)
		End Get
		Set(ByVal Value As Layout)
			InnerList.Item(index) = Value
		End Set
	End Property


	Public Overloads Function Load(ByVal loadData As Boolean) As Boolean
		Return Load("", False, loadData)
	End Function

	Public Overloads Function Load(ByVal id As String, ByVal loadData As Boolean) As Boolean
		Return Load(id, False, loadData)
	End Function

	Public Overloads Function Load(ByVal id As String, ByVal loadAllPersonals As Boolean, ByVal loadData As Boolean) As Boolean
		Dim whereClause As String
		Dim adapter As IDataAdapter = Nothing
		Dim layoutsTable As DataTable = New DataTable
		layoutsTable.Locale = System.Globalization.CultureInfo.InvariantCulture
		Dim layoutItem As Layout
		Dim layoutRecord As DataRow

		' Select Case True takes the first true case, so a given id wins over loadAllPersonals. A
		' user named O'Neil is escaped to 'O''Neil'.
		Select Case True

			Case id <> ""
				whereClause = "WHERE ID='" & Replace(id, "'", "''") & "'"

			Case loadAllPersonals = True
				' Load all personal dashboard layouts
				whereClause = ""

			Case Else
				whereClause = "WHERE Owner Is Null OR Owner='' OR Owner = '" & Replace(Foundation.Instances.Application.Security.CurrentUser.UserName, "'", "''") & "'"

		End Select

		If loadData Then
			layoutsTable = Foundation.Instances.Application.Database.GetDataTable("SELECT * FROM DynaDashboardLayouts " & whereClause, adapter, Nothing)
		Else
			' Without loadData, only the metadata columns are read.
			layoutsTable = Foundation.Instances.Application.Database.GetDataTable("SELECT ID, IsSystem, Name, Owner, CreatedBy, CreatedDate, UpdatedBy, UpdatedDate From DynaDashboardLayouts " & whereClause, adapter, Nothing)
		End If

		If Not layoutsTable Is Nothing Then
			For Each layoutRecord In layoutsTable.Rows
				layoutItem = New Layout
				layoutItem.Load(layoutRecord, loadData, True)
				' Layouts that fail the view check are skipped without any error, and True is
				' still returned.
				If Foundation.Instances.Application.Security.CheckDashboardLayoutAccessByID(layoutItem.ID, Foundation.Instances.Application.Utils.GetPermissionViewGUID, "") Then
					InnerList.Add(layoutItem)
				End If
			Next
			Return True
		Else
			Return False
		End If
	End Function


End Class
