' Typed collections built on CollectionBase hold dashboard chart limits, filters, layouts and
' panels, and each indexer casts InnerList entries to the element type. ChartLimits and Panels
' write one child XML element per item and rebuild items from child elements. Filters builds its
' items by parsing %Filter(...) tokens out of a text. Layouts fills itself from
' SolmelioDashboardLayouts rows, keeping only those the current user may view. Once a
' UIPanelManager is attached, Panels writes its items in MDI tab order instead of list order.
Imports RalleRix
Imports System
Imports Janus.Windows.UI.Dock
Imports System.Xml
Imports EvmeVio
Imports System.Data
Imports System.Collections
Imports Tordezo.Dashboard.UI
Imports Tordezo.Foundation

#Region " ChartData Collections "

Public Class ChartLimits
	Inherits CollectionBase

	Public Sub New()
	End Sub

	Default Public Overloads Property Item(ByVal index As Integer) As ChartLimit
		Get
			Return CType(InnerList(index), ChartLimit)
		End Get
		Set(ByVal value As ChartLimit)
			InnerList(index) = value
		End Set
	End Property

	Public Overloads Sub Add(ByVal value As ChartLimit)
		InnerList.Add(value)
	End Sub

	Public Overloads Sub Remove(ByVal value As ChartLimit)
		InnerList.Remove(value)
	End Sub

	''' <summary>
	''' Appends one "Limit" element per item, in list order, created through the target element's
	''' OwnerDocument so the children belong to the same document; returns the same element it was
	''' given.
	''' </summary>
	Public Function Serialize(ByVal element As XmlElement) As XmlElement
		For Each ChartPane As ChartLimit In InnerList
			element.AppendChild(ChartPane.Serialize(element.OwnerDocument.CreateElement("Limit")))
		Next
		Return element
	End Function

	''' <summary>
	''' Existing items are not cleared, so loading appends. On the first child whose Deserialize
	''' fails it returns False at once, and limits already added from earlier children stay in the
	''' collection.
	''' </summary>
	Public Function Deserialize(ByVal element As XmlElement) As Boolean
		Dim limit As ChartLimit
		For Each child As XmlElement In element.ChildNodes()
			limit = New ChartLimit
			If Not limit.Deserialize(child) Then
				Return False
			End If
			Add(limit)
		Next
		Return True
	End Function

End Class

#End Region

Public Class Filters
	Inherits CollectionBase

	Public Sub New()
	End Sub

	Default Public Overloads Property Item(ByVal index As Integer) As Filter
		Get
			Return CType(InnerList(index), Filter)
		End Get
		Set(ByVal value As Filter)
			InnerList(index) = value
		End Set
	End Property

	Public Overloads Sub Add(ByVal value As Filter)
		InnerList.Add(value)
	End Sub

	Public Overloads Sub Remove(ByVal value As Filter)
		InnerList.Remove(value)
	End Sub

    <CLSCompliant(False)> Public Sub Load(ByVal value As String, ByVal dataObject As RalleRix.CDataObject)
        ' These start values make the first pass enter the loop and search from position 1; the
        ' loop stops once no further "%Filter(" is found (start = 0) or a token has no closing ")"
        ' (end = 0).
        Dim start As Integer = -1
        Dim [end] As Integer = 1
        Try
            While Not (start = 0 Or [end] = 0)
                ' Each search resumes at the previous ")" position. The match ignores case.
                start = InStr([end], value, "%Filter(", CompareMethod.Text)
                If start > 0 Then
                    [end] = InStr(start, value, ")", CompareMethod.Text)
                    If [end] > 0 Then
                        Dim newFilter As Filter
                        ' InStr positions are 1-based and Substring is 0-based. For "a
                        ' %Filter("Amt", 2)", start = 3, so the text after the 8-character
                        ' "%Filter(" begins at index 10 and runs up to the ")".
                        Dim s As String = value.Substring(start + 8 - 1, [end] - start - 8)
                        s = Replace(s, Chr(34), "")
                        s = Replace(s, ")", "")
                        Dim sfilter() As String = Split(s, ",")
                        newFilter = New Filter()
                        newFilter.MemberName = sfilter(0).Trim()
                        ' The member is looked up by name in the data object's header section.
                        newFilter.Member = Application.BusinessObjectsUtils.GetMember(dataObject.Sections.Header, newFilter.MemberName)
                        If sfilter.Length > 1 Then
                            ' An optional second argument is converted with CInt and cast to
                            ' FilterOption. A non-numeric value raises an exception, which the
                            ' Catch hands to Application.ThrowException.
                            newFilter.Option = CType(CInt(sfilter(1).Trim()), FilterOption)
                        End If
                        Add(newFilter)
                    End If
                End If
            End While
        Catch ex As Exception
            Application.ThrowException(ex)
        End Try
    End Sub
End Class

Public Class Layouts
    Inherits CollectionBase

#Region " Methods "

    Public Sub New()

    End Sub

#End Region
#Region " Properties "

    Default Public Property Item(ByVal Index As Integer) As Layout
        Get
            Return CType(Me.InnerList(Index), Layout)
        End Get
        Set(ByVal Value As Layout)
            Me.InnerList(Index) = Value
        End Set
    End Property

#End Region
#Region " Methods "

    ''' <summary>
    ''' Both short overloads leave loadAllPersonals False.
    ''' </summary>
    Public Function Load(ByVal loadData As Boolean) As Boolean
        Return Load("", False, loadData)
    End Function

    Public Function Load(ByVal id As String, ByVal loadData As Boolean) As Boolean
        Return Load(id, False, loadData)
    End Function

    Public Function Load(ByVal id As String, ByVal loadAllPersonals As Boolean, ByVal loadData As Boolean) As Boolean
        Dim Condition As String
        Dim Adapter As IDataAdapter = Nothing
        Dim LayoutsTable As New DataTable
        Dim LayoutItem As Layout
        ' Select Case True takes the first case that holds, so a non-empty id overrides
        ' loadAllPersonals. The default case keeps shared layouts (no owner) plus those owned by
        ' the current user. Single quotes are doubled for the SQL literal, e.g. O'Neil becomes
        ' 'O''Neil'.
        Select Case True
            Case id <> ""
                Condition = "WHERE ID='" & Replace(id, "'", "''") & "'"
            Case loadAllPersonals
                Condition = ""
            Case Else
                Condition = "WHERE Owner Is Null OR Owner='' OR Owner = '" & Replace(CType(Application.Security.CurrentUser, CUser).UserName, "'", "''") & "'"
        End Select
        ' When loadData is False, only the descriptive and permission columns are fetched, not the
        ' full row.
        If loadData Then
            LayoutsTable = Application.Database.GetDataTable("SELECT * FROM SolmelioDashboardLayouts " & Condition, Adapter, Nothing)
        Else
            LayoutsTable = Application.Database.GetDataTable("SELECT ID, IsSystem, Name, Owner, CreatedBy, CreatedDate, UpdatedBy, UpdatedDate, Permissions From SolmelioDashboardLayouts " & Condition, Adapter, Nothing)
        End If
        For Each LayoutRow As DataRow In LayoutsTable.Rows
            LayoutItem = New Layout
            LayoutItem.Load(LayoutRow, loadData, True)
            ' Rows that fail the view-permission check are dropped silently. The function returns
            ' True either way and never clears items from a previous Load.
            If Application.Security.CheckAccess(LayoutItem.Permissions, Utils.GetPermissionViewGUID, Nothing) Then
                InnerList.Add(LayoutItem)
            End If
        Next
        Return True
    End Function

#End Region

End Class

Public Class Panels
    Inherits CollectionBase

    ''' <summary>
    ''' Stays Nothing until Attach is called. When it is set, Serialize follows the manager's tab
    ''' order.
    ''' </summary>
    Private _panelManager As UIPanelManager

    Public Sub New()

    End Sub

    Public Sub Attach(ByVal panelManager As UIPanelManager)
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
    ''' Returns the first panel whose Container is this very form (reference comparison), or Nothing
    ''' if none matches.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal container As Form) As Panel
        Get
            For Each pnl As Panel In InnerList
                If pnl.Container Is container Then Return pnl
            Next
            Return Nothing
        End Get
    End Property

    Public Overloads Sub Add(ByVal Value As Panel)
        InnerList.Add(Value)
    End Sub

    Public Overloads Sub Remove(ByVal Value As Panel)
        InnerList.Remove(Value)
    End Sub

    Public Function GetIndicatorsCount() As Integer
        Dim Count As Integer
        For Each pnl As Panel In InnerList
            Count += pnl.Indicators.Count
        Next
        Return Count
    End Function

    ''' <summary>
    ''' Starts from LimitLevel's default value and takes a panel's level only when CompareLimitLevel
    ''' returns 1 for it. An empty collection therefore returns that default.
    ''' </summary>
    Public Function GetHigherLimitLevel() As LimitLevel
        Dim Value As LimitLevel
        For Each pnl As Panel In InnerList
            If ChartUtils.CompareLimitLevel(pnl.Level, Value) = 1 Then
                Value = pnl.Level
            End If
        Next
        Return Value
    End Function

    Public Function Serialize(ByVal element As XmlElement) As XmlElement
        If _panelManager Is Nothing Then
            For Each pnl As Panel In InnerList
                element.AppendChild(pnl.Serialize(element.OwnerDocument.CreateElement("Panel")))
            Next
        Else
            ' Walks tab positions 0 to Count-1 and writes the panel whose Container is that tab's
            ' form. With tabs B, A, C the output is B, A, C. It stops at the first missing
            ' position, and a panel with no matching tab is not written.
            Dim tab As UIMdiChildTab
            For i As Integer = 0 To InnerList.Count - 1
                tab = GetTab(i)
                If tab Is Nothing Then Exit For
                For Each pnl As Panel In InnerList
                    If tab.Form Is pnl.Container Then
                        element.AppendChild(pnl.Serialize(element.OwnerDocument.CreateElement("Panel")))
                        Exit For
                    End If
                Next
            Next
        End If
        Return element
    End Function

    ''' <summary>
    ''' Counts tabs across all tab groups in group order, with pos zero-based. It returns Nothing
    ''' when pos is past the last tab.
    ''' </summary>
    Private Function GetTab(ByVal pos As Integer) As UIMdiChildTab
        If _panelManager Is Nothing Then
            Return Nothing
        End If
        Dim i As Integer
        Dim tabGroup As UIMdiTabGroup
        Dim tab As UIMdiChildTab
        For Each tabGroup In _panelManager.MdiTabGroups
            For Each tab In tabGroup.MdiTabs
                If i = pos Then Return tab
                i += 1
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' deserializeChartData is passed through to each Panel. As in ChartLimits, loading appends,
    ''' and a failing child returns False with earlier panels kept.
    ''' </summary>
    Public Function Deserialize(ByVal element As XmlElement, Optional ByVal deserializeChartData As Boolean = True) As Boolean
        Dim newPanel As Panel
        For Each child As XmlElement In element.ChildNodes()
            newPanel = New Panel
            If Not newPanel.Deserialize(child, deserializeChartData) Then
                Return False
            End If
            Add(newPanel)
        Next
        Return True
    End Function
End Class
