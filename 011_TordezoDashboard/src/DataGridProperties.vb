' Edits a data grid's title, auto-refresh interval and data source in a modal dialog, working on a
' clone and copying changes back only when the user confirms. Display clones the grid, shows the
' form and, once it closes, calls CopyFromClone only if the OK path set _saved. On load, the
' binding-mode list is filled and the clone's values are pushed into the controls while _loading
' is set, so change handlers skip writing back during setup. Afterwards, control events update the
' clone directly, and validation runs only on OK.
Imports Tordezo.Common
Imports Tordezo.Foundation

Public Class DataGridProperties
    Inherits Tordezo.Core.TranslatableForm

    Private _dataGrid As DataGrid

    Private _loading As Boolean

    Private _saved As Boolean
    Private _isSystemLayout As Boolean

    Public Function Display(ByVal dataGrid As DataGrid, _
        ByRef dataSourceModified As Boolean, ByVal isSystemLayout As Boolean) As Boolean

        ' Edits go to this clone, so closing the form without OK leaves the caller's grid
        ' untouched.
        _dataGrid = dataGrid.GetClone(False, False)
        _isSystemLayout = isSystemLayout

        ShowDialog()
        ' _saved and _dataGrid are plain fields, so they can still be read after the form is
        ' disposed.
        Dispose()
        If _saved Then
            ' The caller's ByRef dataSourceModified flag is passed straight to CopyFromClone. When
            ' not saved, Display returns the default False.
            dataGrid.CopyFromClone(_dataGrid, dataSourceModified)
            Display = True
        End If
    End Function

#Region "Initialize"
    Private Sub FillDataSourceMode()
        DataBindingComboBox.Items.Clear()
        DataBindingComboBox.Sorted = True
        AddDataSourceMode(Instances.Resources.GetText(Lang.DataObject, "Common"), DataBindingMode.DataObjectMode)
    End Sub

    ''' <summary>
    ''' Each item wraps the mode with its display text, so the combo shows the text while
    ''' GetSelectedDataBindingMode recovers the mode.
    ''' </summary>
    Private Sub AddDataSourceMode(ByVal desc As String, ByVal mode As DataBindingMode)
        DataBindingComboBox.Items.Add(New ToStringWrapper(mode, desc))
    End Sub

    Private Function GetSelectedDataBindingMode() As DataBindingMode
        Return CType(CType(DataBindingComboBox.SelectedItem, ToStringWrapper).WrappedObject, DataBindingMode)
    End Function

    ''' <summary>
    ''' Sets _loading so that changing TitleTextBox and AutoRefreshIntervalUpDown here does not
    ''' write back into the clone. The interval is shown in minutes, e.g. 300000 ms / 1000 / 60 = 5.
    ''' </summary>
    Private Sub ShowDataGridInfo()
        _loading = True

        'Title
        TitleLabel.Visible = Not (Instances.Application.AppObject.IsDevEnv Or _isSystemLayout)
        ' Exactly one of the label and the link is shown. In the dev environment or on system
        ' layouts, the link opens the language tag editor and the box shows the resolved language
        ' text instead of the raw title.
        TitleLinkLabel.Visible = Not TitleLabel.Visible
        If TitleLabel.Visible Then
            TitleTextBox.Text = _dataGrid.Title
        Else
            TitleTextBox.Text = Instances.Application.Languages.GetLangFromXML(_dataGrid.Title, Nothing)
        End If

        'Auto Refresh
        AutoRefreshIntervalUpDown.Value = _dataGrid.AutoRefreshInterval / 1000 / 60  'min

        'Data Source
        ShowDataBindingInfo()
        _loading = False
    End Sub
    Private Sub ShowDataBinding()
        Select Case GetSelectedDataBindingMode()
            Case DataBindingMode.DataObjectMode
                Dim objectInfo As DataObjectInfo
                ' The existing object info is reused only when the grid is already in object mode.
                ' Otherwise the dialog starts from a new, empty one.
                If _dataGrid.DataSourceMode = DataBindingMode.DataObjectMode Then
                    objectInfo = CType(_dataGrid.DataSource, DataObjectInfo)
                Else
                    objectInfo = New DataObjectInfo
                End If
                Dim dataSourceDialog As _
                    New DataSource
                ' The info is assigned and the display refreshed only when the data source dialog
                ' returns True.
                If dataSourceDialog.Display(objectInfo.DataObjectID, objectInfo.Criteria, _
                    objectInfo.FormID) Then
                    _dataGrid.DataSource = objectInfo
                    ShowDataBindingInfo()
                End If
            Case DataBindingMode.FreeQueryMode
        End Select
    End Sub
    Private Sub ShowDataBindingInfo()
        DataSourceTextBox.BackColor = SystemColors.Control
        ' A Nothing source counts as valid, so an unbound grid is not shown in red.
        If ValidateDataSource(_dataGrid.DataSource) Then
            DataSourceTextBox.ForeColor = SystemColors.WindowText
        Else
            DataSourceTextBox.ForeColor = Color.Red
        End If
        Select Case _dataGrid.DataSourceMode
            Case DataBindingMode.DataObjectMode
                SelectDataBindingMode(DataBindingMode.DataObjectMode)
                DataSourceTextBox.Text = ChartUtils.GetDataSourceInfo(CType(_dataGrid.DataSource, DataObjectInfo), IndicatorType.DataGrid)
            Case DataBindingMode.FreeQueryMode
                SelectDataBindingMode(DataBindingMode.FreeQueryMode)
                DataSourceTextBox.Text = CType(_dataGrid.DataSource, FreeQueryInfo).Query
            ' With no source, object mode is still preselected and the text is cleared.
            Case DataBindingMode.None
                SelectDataBindingMode(DataBindingMode.DataObjectMode)
                DataSourceTextBox.Text = ""
        End Select
    End Sub
    Private Sub SelectDataBindingMode(ByVal mode As DataBindingMode)
        ' num tracks the item's position. If no item matches, the current selection is left
        ' unchanged.
        Dim num As Integer
        Dim wrapper As ToStringWrapper
        For Each wrapper In DataBindingComboBox.Items
            If DirectCast(wrapper.WrappedObject, DataBindingMode) = mode Then
                DataBindingComboBox.SelectedIndex = num
                Return
            End If
            num += 1
        Next
    End Sub
#End Region

#Region "Save"
    Private Function ValidateInfo() As Boolean

        If _dataGrid.Title = "" Then
            MessageBox.Show(Instances.Resources.GetText(568, "Common"), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If

        If Not ValidateDataSource(_dataGrid.DataSource) Then
            MessageBox.Show(Instances.Resources.GetText(Lang.DataSourceRequired, "Common"), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Shared because it uses only its argument. A Nothing source passes, so saving needs only a
    ''' title.
    ''' </summary>
    Private Shared Function ValidateDataSource(ByVal source As IDataSource) As Boolean
        If source Is Nothing Then
            Return True
        End If

        Return source.IsValidDataSourceDataGrid()
    End Function
    ''' <summary>
    ''' Falls through with the implicit False when validation fails, so the dialog stays open.
    ''' </summary>
    Private Function Save() As Boolean
        If ValidateInfo() Then
            Return True
        End If
    End Function
#End Region

#Region "Event Handlers"
    Private Sub DataGridProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Instances.Application.Utils.InitializeForm(Me, "Common")
        FillDataSourceMode()
        ShowDataGridInfo()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        If Save() Then
            ' _saved must be set before Close so Display sees it after ShowDialog returns.
            _saved = True
            Close()
        End If
    End Sub

    Private Sub DataSourceLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DataSourceLink.LinkClicked
        ShowDataBinding()
    End Sub


    ''' <summary>
    ''' F2 opens the same data source editor as the link.
    ''' </summary>
    Private Sub DataGridProperties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ShowDataBinding()
        End Select
    End Sub


    Private Sub TitleTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleTextBox.TextChanged
        If _loading Then
            Exit Sub
        End If

        ' The title is overwritten only when the box differs from the resolved language text, so
        ' an unedited multi-language title keeps its full content.
        If String.Compare(Instances.Application.Languages.GetLangFromXML(_dataGrid.Title, Nothing), TitleTextBox.Text) <> 0 Then
            _dataGrid.Title = TitleTextBox.Text
        End If
    End Sub

    Private Sub AutoRefreshIntervalUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoRefreshIntervalUpDown.ValueChanged
        If _loading Then
            Exit Sub
        End If
        ' Converts minutes back to milliseconds, e.g. 5 becomes 5 * 1000 * 60 = 300000.
        _dataGrid.AutoRefreshInterval = Convert.ToInt32(AutoRefreshIntervalUpDown.Value) * 1000 * 60
    End Sub

    Private Sub TitleLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TitleLinkLabel.LinkClicked
        _dataGrid.Title = Instances.Application.Languages.DisplayLangTagEditor(_dataGrid.Title, Nothing)
        ' This raises TextChanged, but the box then equals the resolved text, so the edited title
        ' is not overwritten.
        TitleTextBox.Text = Instances.Application.Languages.GetLangFromXML(_dataGrid.Title, Nothing)
    End Sub
#End Region

End Class
