' A modal dialog that edits a FreeQueryInfo in place. Display copies the query, drill-down
' criteria and output format into the editors, shows the dialog, and writes them back only when OK
' was pressed. The data object and form combos on the options tab are filled only when that tab is
' first opened. The form list is rebuilt from the selected data object. Display disposes the form
' afterwards, so each instance serves one call.
#Region "Imports"
Imports RalleRix
Imports Tordezo.Common
Imports Tordezo.Interop
Imports Tordezo.Foundation
Imports Tordezo.Core
Imports System.Globalization
#End Region

Public Class FreeQueryBuilder
    Inherits TranslatableForm

#Region "Data Members"
    ''' <summary>
    ''' Set only by the OK button, so closing the dialog any other way leaves it False and Display
    ''' discards the edits.
    ''' </summary>
    Private _save As Boolean
    Private _chartType As ChartType
    ''' <summary>
    ''' Holds the incoming data object ID, used only to preselect the matching combo item once the
    ''' list is filled.
    ''' </summary>
    Private _dataObjectID As String
    Private _formID As String
    ''' <summary>
    ''' Becomes True once FillDataObjectsList has run, and guards the write-back of DataObjectID and
    ''' FormID.
    ''' </summary>
    Private _dataObjectsListLoaded As Boolean
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Returns True only when the user confirmed with OK. The form is disposed on both paths, so a
    ''' second call on the same instance cannot show it again.
    ''' </summary>
    Public Function Display(ByVal owner As IWin32Window, ByVal chartType As ChartType, ByVal freeQueryInfo As FreeQueryInfo) As Boolean
        _chartType = chartType
        _dataObjectID = freeQueryInfo.DataObjectID
        _formID = freeQueryInfo.FormID

        QueryEditor.Text = freeQueryInfo.Query
        DrillDownQueryEditor.Text = freeQueryInfo.DrilldownCriteria
        OutputFormatTextBox.Text = freeQueryInfo.OutputFormat

        ShowDialog(owner)

        If _save Then
            freeQueryInfo.Query = QueryEditor.Text
            freeQueryInfo.DrilldownCriteria = DrillDownQueryEditor.Text
            freeQueryInfo.OutputFormat = OutputFormatTextBox.Text
            ' If the options tab was never opened, both combos are still empty, and writing back
            ' would blank the stored IDs, so the old values are kept.
            If _dataObjectsListLoaded Then
                Dim selectedDataObject As CDataObject = GetSelectedDataObject()
                If selectedDataObject Is Nothing Then
                    freeQueryInfo.DataObjectID = ""
                Else
                    freeQueryInfo.DataObjectID = selectedDataObject.ID
                End If

                freeQueryInfo.FormID = GetSelectedFormID()

            End If


            Me.Dispose()
            Return True
        Else
            Me.Dispose()
            Return False
        End If
    End Function

    Private Sub FillDataObjectsList()
        Me.Cursor = Cursors.WaitCursor

        Me.DataObjectsCombo.Items.Clear()
        ' The match is case-insensitive under the invariant culture, and if several IDs match, the
        ' last one wins. Setting SelectedIndex raises DataObjectsCombo_SelectedIndexChanged, which
        ' builds the form list.
        Me.DataObjectsCombo.Sorted = True
        Dim nIndex As Integer
        For Each dataObjectInfo As CDataObjectInfo In Foundation.Instances.Application.BusinessObjectsUtils.GetDataObjectsInfo
            ' The wrapper shows the description in the combo while keeping the info object for
            ' GetSelectedDataObject.
            nIndex = Me.DataObjectsCombo.Items.Add(New ToStringWrapper(dataObjectInfo, dataObjectInfo.Description))
            If String.Compare(dataObjectInfo.ID, _dataObjectID, True, CultureInfo.InvariantCulture) = 0 Then _
                Me.DataObjectsCombo.SelectedIndex = nIndex
        Next

        _dataObjectsListLoaded = True

        Me.Cursor = Cursors.Default

    End Sub

    Private Function GetSelectedDataObject() As RalleRix.CDataObject
        If Me.DataObjectsCombo.SelectedItem Is Nothing Then
            Return Nothing
        Else
            ' The casts rely on every item being a ToStringWrapper around a CDataObjectInfo, as
            ' FillDataObjectsList adds them.
            Return CType(CType(Me.DataObjectsCombo.SelectedItem, ToStringWrapper).WrappedObject, CDataObjectInfo).GetDataObject()

        End If
    End Function

    Private Function GetSelectedFormID() As String
        ' The "None" entry is a plain string, not a wrapper, so selecting it yields an empty form
        ' ID.
        If (Not Me.FormIDComboBox.SelectedItem Is Nothing AndAlso TypeOf (Me.FormIDComboBox.SelectedItem) Is ToStringWrapper) Then
            Return CType(CType(Me.FormIDComboBox.SelectedItem, ToStringWrapper).WrappedObject, String)
        Else
            Return ""
        End If

    End Function

#End Region

#Region "Event Handling"
    Private Sub FreeQueryBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resources are loaded before the window settings are restored and the two SQL editors are
        ' set up.
        Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")
        Foundation.Instances.Application.Utils.RestoreWindowSettings(Me, "Dashboard\Free Query Editor")

        Utils.InitSQLSyntaxEditor(Me.QueryEditor)
        Utils.InitSQLSyntaxEditor(Me.DrillDownQueryEditor)
    End Sub

    Private Sub FreeQueryBuilder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Window settings are saved on every close, whether or not the edits are kept.
        Foundation.Instances.Application.Utils.SaveWindowSettings(Me, "Dashboard\Free Query Editor")
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        _save = True
        Me.Close()

    End Sub

    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuickHelpButton.Click
        ' Select Case True runs the first case whose condition holds, so the message follows the
        ' active tab. Any tab other than these three shows nothing.
        Select Case True
            Case Me.FreeQueryTabControl.SelectedTab Is Me.QueryPage
                If ChartUtils.IsGaugeChartStyle(_chartType) Then
                    Foundation.Instances.Application.ShowMessage(Foundation.Instances.Resources.GetText(Lang.NoteFreeQueryGauge, "Common"))
                Else
                    Foundation.Instances.Application.ShowMessage(Foundation.Instances.Resources.GetText(Lang.NoteFreeQueryHistogram, "Common"))
                End If

            Case Me.FreeQueryTabControl.SelectedTab Is Me.DrillDownQueryPage
                If ChartUtils.IsGaugeChartStyle(_chartType) Then
                    Foundation.Instances.Application.ShowMessage(Foundation.Instances.Resources.GetText(Lang.NoteFreeQueryDrillDownCriteriaGauge, "Common"))
                Else
                    Foundation.Instances.Application.ShowMessage(Foundation.Instances.Resources.GetText(Lang.NoteFreeQueryDrillDownCriteriaHistogram, "Common"))
                End If

            Case Me.FreeQueryTabControl.SelectedTab Is Me.OptionsPage
                Foundation.Instances.Application.ShowMessage(Foundation.Instances.Resources.GetText(Lang.NoteFreeQueryMoreOptions, "Common"))

        End Select

    End Sub

    Private Sub FreeQueryTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FreeQueryTabControl.SelectedIndexChanged
        If FreeQueryTabControl.SelectedTab Is OptionsPage Then
            ' The data object list is loaded lazily on the first visit to the options tab, and
            ' later visits keep the user's selection.
            If Not _dataObjectsListLoaded Then
                FillDataObjectsList()
            End If

        End If
    End Sub

    Private Sub DataObjectsCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataObjectsCombo.SelectedIndexChanged
        Dim dataObject As CDataObject = GetSelectedDataObject()

        ' The list is rebuilt on every data object change, starting with "None" selected.
        Me.FormIDComboBox.Items.Clear()
        Me.FormIDComboBox.Sorted = True
        Dim nIndex As Integer = Me.FormIDComboBox.Items.Add(Foundation.Instances.Resources.GetText(Lang.None, "Common"))
        Me.FormIDComboBox.SelectedIndex = nIndex

        If Not dataObject Is Nothing Then
            For Each module_ As RalleRix.IModule In Tordezo.Foundation.Instances.Application.Modules
                ' Only form-type modules bound to the selected data object are offered.
                If String.Compare(module_.DataObjectKey, dataObject.ID, True, CultureInfo.InvariantCulture) = 0 AndAlso _
                    module_.ObjectType = EvmeVio.DynaObjectType.dotForm Then
                    nIndex = Me.FormIDComboBox.Items.Add(New ToStringWrapper(module_.ID, module_.Name))
                    If String.Compare(module_.ID, _formID, True, CultureInfo.InvariantCulture) = 0 Then _
                                    Me.FormIDComboBox.SelectedIndex = nIndex
                End If
            Next
        End If
        ' A count of 2 means "None" plus exactly one form. nIndex holds that form's index, so it
        ' is chosen automatically. For example, "None" plus "Orders" selects "Orders" even when
        ' _formID did not match.
        If Me.FormIDComboBox.Items.Count = 2 Then Me.FormIDComboBox.SelectedIndex = nIndex
    End Sub

#End Region

End Class
