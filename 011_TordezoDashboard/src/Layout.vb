' Layout holds one dashboard layout, kept as a row of DynaDashboardLayouts with metadata columns
' and an XML Data column for its serialized panels. Load fills the fields from a row, recomputes
' edit rights through RefreshPermissions and can parse the XML; LoadData fetches only the XML
' later. Save writes the row back and uses the UpdatedDate read at load time to detect edits made
' by others in between. Export and Import carry a layout as a standalone XML document with ID,
' System and Name on the root. Both paths share Serialize and Deserialize, which handle Version
' and Level and hand the Panels element to PanelsCollection. _id keys every query.
Imports System.Globalization
Imports System.Xml
Imports RalleRix
Imports Tordezo.Foundation

Public Class Layout

	' =================================================================================================================
	' CONSTANTS
	' ================================================================================================================= 

  Private Const LayoutVersion As Integer = 6

	' =================================================================================================================
	' FIELDS
	' =================================================================================================================

    Private _id As String = ""
    Private _system As Boolean
    Private _name As String = ""
    Private _owner As String = ""
    Private _panels As PanelsCollection = New PanelsCollection
    Private _createdBy As String
    Private _createdDate As Date
    Private _updatedBy As String 
    ''' <summary>
    ''' Holds the stored UpdatedDate as last read or written; Save compares it with the database
    ''' value to detect a concurrent change.
    ''' </summary>
    Private _updatedDate As Date
    Private _readonly As Boolean
    Private _level As LimitLevel
    ''' <summary>
    ''' Read only by Save for group layouts (empty owner): permissions are copied from this layout
    ''' ID once, then the field is cleared.
    ''' </summary>
    Private _copyPermissionsFromLayoutID As String

	' =================================================================================================================
	' PROPERTIES
	' =================================================================================================================

    Public Property ID() As String
        Get
            Return _id
        End Get
        Set(ByVal value As String)
            _id = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    Public Property CopyPermissionsFromLayoutID() As String
        Get
            Return _copyPermissionsFromLayoutID
        End Get
        Set(ByVal value As String)
            _copyPermissionsFromLayoutID = value
        End Set
    End Property
    Public Property IsSystem() As Boolean
        Get
            Return _system
        End Get
        Set(ByVal value As Boolean)
            _system = value
        End Set
    End Property
    Public ReadOnly Property Title() As String
        Get
			' The stored name is resolved through Languages.GetLangFromXML, and the result then
			' through ParseDynamicString, so Title is the display form of Name.
			Return Instances.Application.Utils.ParseDynamicString(Instances.Application.Languages.GetLangFromXML(_name, Nothing), Nothing)
        End Get
    End Property
    Public Property Owner() As String
        Get
            Return _owner
        End Get
        Set(ByVal value As String)
            _owner = value
        End Set
    End Property
    Public Property CreatedBy() As String
        Get
            Return _createdBy
        End Get
        Set(ByVal value As String)
            _createdBy = value
        End Set
    End Property
    Public Property CreatedDate() As Date
        Get
            Return _createdDate
        End Get
        Set(ByVal value As Date)
            _createdDate = value
        End Set
    End Property
    Public ReadOnly Property UpdatedBy() As String
        Get
            Return _updatedBy
        End Get
    End Property
    Public ReadOnly Property UpdatedDate() As Date
        Get
            Return _updatedDate
        End Get
    End Property
    Public ReadOnly Property Panels() As PanelsCollection
        Get
            Return _panels
        End Get
    End Property
    Public ReadOnly Property [ReadOnly]() As Boolean
        Get
            Return _readonly
        End Get
    End Property
    Public Property Level() As LimitLevel
        Get
            Return _level
        End Get
        Set(ByVal value As LimitLevel)
            _level = value
        End Set
    End Property
   
	' =================================================================================================================
	' CLASS  METHODS
	' =================================================================================================================

    Public Sub Reset()
        _id = ""
        _readonly = False
        _system = False

    End Sub
    Public Sub RefreshPermissions()
        ' A layout is read-only unless the user may edit this ID. With edit access, a group layout
        ' (empty owner) also needs the group-create permission and a personal one the
        ' personal-create permission. For example, edit rights without group-create still leave a
        ' group layout read-only.
        _readonly = Not Instances.Application.Security.CheckDashboardLayoutAccessByID(_id, Instances.Application.Utils.GetPermissionEditGUID, "")
        If Not _readonly Then
            If _owner = "" Then

                'GROUP

                If Not Instances.Application.Security.CheckSystemAccess(Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID, "") Then
                    _readonly = True
                End If
            Else

                'PERSONAL

                If Not Instances.Application.Security.CheckSystemAccess(Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID, "") Then
                    _readonly = True
                End If
            End If
        End If
    End Sub

	Public Function LoadFromFile(ByVal fileName As String) As Boolean

		Dim document As New XmlDocument
		' Clearing the resolver stops the XML parser from fetching external DTDs or entities while
		' reading the file.
		document.XmlResolver = Nothing
		document.Load(fileName)
		' Import deserializes without chart data and takes ID, System and Name from the file's
		' root attributes.
		Return Import(document)

	End Function
    Public Function Load(ByVal id As String) As Boolean
        Return Load(id, True, True)
    End Function
    Public Function Load(ByVal id As String, ByVal loadData As Boolean, ByVal deserializeChartData As Boolean) As Boolean

        ' _id is set before the query, so it holds the requested ID even when no row matches. The
        ' function then ends without a Return and yields False.
        Me._id = id
        Using dt As DataTable = Instances.Application.Database.GetDataTable("SELECT * FROM DynaDashboardLayouts WHERE ID='" & Replace(id, "'", "''") & "'")
			If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
				Return Load(dt.Rows(0), loadData, deserializeChartData)
			End If
        End Using

    End Function
    Public Function Load(ByVal dataRow As DataRow, ByVal loadData As Boolean, ByVal deserializeChartData As Boolean) As Boolean

        ' IDs are kept wrapped in braces and in uppercase, so a stored "a1b2" becomes "{A1B2}",
        ' the same form Save and Import create for new GUIDs.
        _id = "{" & dataRow("ID").ToString.ToUpper(CultureInfo.InvariantCulture) & "}"
        _system = dataRow("IsSystem")
        _name = dataRow("Name")
        _createdBy = dataRow("CreatedBy")
        _updatedBy = dataRow("UpdatedBy")
        _createdDate = dataRow("CreatedDate")
        _updatedDate = dataRow("UpdatedDate")
        _owner = dataRow("Owner")

        ' Runs after _owner is assigned, because RefreshPermissions chooses the group or personal
        ' check from the owner.
        RefreshPermissions()

        ' With loadData False only the metadata is read and _panels is left untouched; LoadData
        ' can fill it later from the same row.
        If loadData Then
            Dim document As New XmlDocument
            document.XmlResolver = Nothing
            document.LoadXml(Instances.Application.Database.GetSafeString(dataRow, "Data"))
            Return Deserialize(document.DocumentElement, deserializeChartData)
        End If

		Return True

    End Function
    Public Function LoadData() As Boolean
        Return LoadData(True)
    End Function
    ''' <summary>
    ''' Reads only the Data column of the row keyed by _id. Parse or deserialize errors go to
    ''' Application.ThrowException, and a missing row returns the default False.
    ''' </summary>
    Public Function LoadData(ByVal deserializeChartData As Boolean) As Boolean

        Dim dt As New DataTable
        dt.Locale = CultureInfo.InvariantCulture
        dt = Instances.Application.Database.GetDataTable("SELECT Data FROM DynaDashboardLayouts WHERE ID='" & Replace(_id, "'", "''") & "'")
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            Dim document As New XmlDocument
            document.XmlResolver = Nothing
            Try
                document.LoadXml(Instances.Application.Database.GetSafeString(dt.Rows(0), "Data"))
                Return Deserialize(document.DocumentElement, deserializeChartData)
            Catch ex As Exception
                Instances.Application.ThrowException(ex)
            End Try
        End If

    End Function

    ''' <summary>
    ''' saveData controls whether Data is rewritten. silent skips a conflicting save and reports
    ''' True. setUpdatedFields controls whether UpdatedBy and UpdatedDate are stamped. autoOverwrite
    ''' bypasses the conflict check entirely.
    ''' </summary>
    Public Function Save(Optional ByVal saveData As Boolean = True, Optional ByVal silent As Boolean = False, Optional ByVal setUpdatedFields As Boolean = True, Optional ByVal autoOverwrite As Boolean = False) As Boolean

        Dim adapter As IDataAdapter = Nothing
        Dim dt As DataTable = Nothing
        If _id = "" Then
            ' SAVE AS
            dt = Instances.Application.Database.GetDataTable("SELECT * FROM DynaDashboardLayouts WHERE 1=0", adapter, Nothing)
            _id = Guid.NewGuid.ToString("B").ToUpper(CultureInfo.InvariantCulture)
        Else
            ' SAVE
            dt = Instances.Application.Database.GetDataTable("SELECT * FROM DynaDashboardLayouts WHERE ID='" & Replace(_id, "'", "''") & "'", adapter, Nothing)
        End If
        ' If no table comes back, the function returns the default False; on a save-as, _id
        ' already holds the new GUID by then.
        If Not dt Is Nothing Then

            Dim dr As DataRow = Nothing
            Dim newRecord As Boolean
            ' An existing _id whose row is gone also takes this branch, so the row is re-inserted
            ' under the same ID.
            If dt.Rows.Count = 0 Then
                dr = dt.NewRow
                dt.Rows.Add(dr)
                newRecord = True
            Else
                dr = dt.Rows(0)
                If Not autoOverwrite Then
                    ' Only whole seconds count, because Fix truncates the difference. Stored
                    ' 10:00:05.9 against 10:00:05.2 gives 0.7, which truncates to 0 and means no
                    ' conflict; 10:00:07 against 10:00:05 gives 2, a conflict.
                    If Fix(CDate(dr("UpdatedDate")).Subtract(_updatedDate).TotalSeconds) <> 0 Then
                        If silent Then
                            dt.Dispose()
                            Instances.Application.Database.DisposeDataAdapter(adapter)
                            Return True
                        Else
                            Dim msg = String.Format(Instances.Resources.GetText(Lang.LayoutUpdatedByXSince, Lang.Project), Instances.Application.Security.GetDisplayNameFromUserName(dr("UpdatedBy")))
                            ' Yes falls through and overwrites the newer row. No keeps the stored
                            ' row and reports True. Cancel, the default button, reports False.
                            Select Case MessageBox.Show(msg, Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3, MessageBoxOptions.DefaultDesktopOnly)
                                Case DialogResult.Yes
                                Case DialogResult.No
                                    dt.Dispose()
                                    Instances.Application.Database.DisposeDataAdapter(adapter)
                                    Return True
                                Case DialogResult.Cancel
                                    dt.Dispose()
                                    Instances.Application.Database.DisposeDataAdapter(adapter)
                                    Return False
                            End Select
                        End If
                    End If
                End If
            End If

            ' WHEN SETUPDATEDFIELDS IS FALSE, AN EXISTING ROW'S STORED UPDATE FIELDS ARE KEPT IN
            ' MEMORY. THE CREATED FIELDS TAKE THE SAME VALUES ONLY FOR A NEW ROW.
            _updatedDate = Now
            _updatedBy = Instances.Application.Security.CurrentUser.UserName
            ' Only an insert stamps the created fields and the ID column; an existing row keeps
            ' its key.
            If newRecord Then
                _createdBy = _updatedBy
                _createdDate = _updatedDate
                dr("ID") = _id
            End If
            dr("IsSystem") = _system
            dr("Name") = _name
            dr("CreatedBy") = _createdBy
            dr("CreatedDate") = _createdDate
            If setUpdatedFields Then
                dr("UpdatedBy") = _updatedBy
                dr("UpdatedDate") = _updatedDate
            ElseIf Not newRecord Then
                _updatedBy = dr("UpdatedBy")
                _updatedDate = dr("UpdatedDate")
            End If
            dr("Owner") = _owner
            ' A group layout may inherit permissions from another layout once; saving a layout
            ' that has an owner removes any layout permissions stored for its ID.
            If _owner = "" Then
                If _copyPermissionsFromLayoutID <> "" Then
                    Instances.Application.Security.SetDashboardLayoutPermissionsFromDashboardLayout(_copyPermissionsFromLayoutID, _id, True)
                    _copyPermissionsFromLayoutID = ""
                End If
            Else
                Instances.Application.Security.RemoveDashboardLayoutPermissionsByID(_id, "", True)
            End If

            ' The Data XML holds only Version, Level, SystemLayoutVersion and Panels; ID, System
            ' and Name live in their own columns.
            If saveData Then
                Dim document As New XmlDocument
                document.AppendChild(Serialize(document.CreateElement("Layout")))
                dr("Data") = document.OuterXml
            End If
            ' Both outcomes release the table and the adapter before returning the update's
            ' result.
            If Instances.Application.Database.UpdateDataTable(dt, adapter, Not newRecord, newRecord, False) Then
                dt.Dispose()
                Instances.Application.Database.DisposeDataAdapter(adapter)
                Return True
            Else
                dt.Dispose()
                Instances.Application.Database.DisposeDataAdapter(adapter)
                Return False
            End If

        End If

    End Function
    ''' <summary>
    ''' Removes only the layout row and reports True whatever the command affected.
    ''' </summary>
    Public Function Delete() As Boolean

		Instances.Application.Database.ExecuteNonQuery("DELETE FROM DynaDashboardLayouts WHERE ID='" & Replace(_id, "'", "''") & "'")

		' PERMISSIONS MUST HAVE BEEN DELETED BY CALLER FUNCTION

		Return True

	End Function

	Public Function Export() As XmlDocument

        Dim document As New XmlDocument
        document.AppendChild(Serialize(document.CreateElement("Layout")))

		Dim element As XmlElement = document.FirstChild
        element.SetAttribute("ID", _id)
        ' CInt on a Boolean gives -1 for True and 0 for False, so System is written as "-1" or
        ' "0"; Import's Boolean conversion reads both back.
        element.SetAttribute("System", CStr(CInt(_system)))
        element.SetAttribute("Name", _name)

        Return document

    End Function
	Public Function Import(ByVal document As XmlDocument) As Boolean

        ' The root must be the document's first node, as Export builds it. Chart data is not
        ' deserialized here, and a failed Deserialize returns the default False.
        If Deserialize(document.FirstChild, False) Then
			Dim element As XmlElement = document.FirstChild
            For Each attribute As XmlAttribute In element.Attributes
                Select Case attribute.Name

                    Case "ID" : _id = attribute.Value
                    Case "System" : _system = attribute.Value
                    Case "Name" : _name = attribute.Value

                End Select
            Next

            ' An imported layout without an ID attribute gets a fresh GUID, so Save later inserts
            ' it instead of looking for an empty key.
            If _id = "" Then
                _id = Guid.NewGuid.ToString("B").ToUpper(CultureInfo.InvariantCulture)
            End If

            Return True

        End If

    End Function

	''' <summary>
	''' Serialize fills the given element and returns it, so callers create the root (Layout in Save
	''' and Export) and append the result. System layouts get a new SystemLayoutVersion GUID on each
	''' call.
	''' </summary>
	Public Function Serialize(ByVal element As XmlElement) As XmlElement

		With element
			.SetAttribute("Version", LayoutVersion)
			If _system Then
				' MUST BE UNIQUE, IF SAME AS ALREADY IMPORTED, TAKE NO ACTION
				.SetAttribute("SystemLayoutVersion", Guid.NewGuid.ToString("B").ToUpper(CultureInfo.InvariantCulture))
			End If
			.SetAttribute("Level", _level)
			.AppendChild(_panels.Serialize(element.OwnerDocument.CreateElement("Panels")))
		End With

		Return element

    End Function
	Public Function Deserialize(ByVal element As XmlElement) As Boolean
        Return Deserialize(element, True)
	End Function
    Public Function Deserialize(ByVal element As XmlElement, ByVal deserializeChartData As Boolean) As Boolean

		' Defaults to 1 so that a document without a Version attribute is refused as too old.
		Dim version As Integer = 1

		With element
			For Each attribute As XmlAttribute In .Attributes
				Select Case attribute.Name
					Case "Version" : version = attribute.Value
					Case "Level" : _level = attribute.Value
				End Select
			Next
		End With

        Select Case version

            Case LayoutVersion

            Case Is > LayoutVersion : MessageBox.Show(Instances.Resources.GetText(Lang.TooRecent, Lang.Project), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information) : Return False
            Case Is < 5 : MessageBox.Show(Instances.Resources.GetText(Lang.TooOld, Lang.Project), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information) : Return False

        End Select

        ' The collection is replaced before parsing, so a document with no Panels child leaves the
        ' layout with no panels. A failure inside panel deserialization returns False with the
        ' partly filled collection in place.
        _panels = New PanelsCollection
        For Each child As XmlElement In element.ChildNodes
            Select Case child.Name
                Case "Panels" : If Not _panels.Deserialize(child, deserializeChartData) Then Return False
            End Select
        Next

        Return True

    End Function
 
	' =================================================================================================================
	' CONSTRUCTOR
	' =================================================================================================================

	Public Sub New()

	End Sub

End Class
