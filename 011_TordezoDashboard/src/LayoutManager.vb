' A modal dialog that lists dashboard layouts and lets the user open one, or create, edit, delete,
' export and import layouts. SelectLayout shows the dialog, then disposes it and returns _layout,
' which only OpenLayout assigns, and only after the layout's data has loaded; on any other close
' it returns Nothing. Each list item's Tag holds its Layout object, and every per-layout action
' reads the selected item's Tag. The Load handler fills the list and sets the New and Import
' commands. Each selection change re-evaluates the per-layout commands through
' RefreshLayoutCommand.
Imports Tordezo.Foundation
Imports Tordezo.Core

Public Class LayoutManager
    Inherits TranslatableForm

    '--- Fields ---
    Private _layout As Layout
    ''' <summary>
    ''' Set by LoadList before any items are added; AddLayoutToList and UpdateListItem append "
    ''' (owner)" to titles only while this is True.
    ''' </summary>
    Private _showOwner As Boolean
    '--------------

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Blocks until the dialog closes; the form is disposed before _layout is read, so it cannot be
    ''' shown again after this call.
    ''' </summary>
    Public Function SelectLayout(ByVal owner As IWin32Window) As Layout
        ShowDialog(owner)
        Dispose()
        Return _layout
    End Function

    ''' <summary>
    ''' Rebuilds the list from scratch. The item whose ID equals ChartUtils.DefaultLayoutID is
    ''' selected while it is being added; the fallback below selects the first item only if none
    ''' matched.
    ''' </summary>
    Private Sub LoadList(Optional ByVal loadAllPersonals As Boolean = False)
        Dim layout As Layout
        Dim layouts As LayoutsCollection
        Dim defaultLayoutId As String

        Cursor.Current = Cursors.WaitCursor

        LayoutsList.Items.Clear()
        ' Must be set before the loop, because AddLayoutToList reads it for each item.
        _showOwner = loadAllPersonals

        layouts = New LayoutsCollection
        layouts.Load("", loadAllPersonals, False)
        defaultLayoutId = ChartUtils.DefaultLayoutID
        For Each layout In layouts
            AddLayoutToList(layout, (layout.ID = defaultLayoutId))
        Next
        AutoSizeCol()

        ' Ensures a selection whenever the list is not empty, so OK and the layout commands can be
        ' enabled straight away.
        If LayoutsList.Items.Count > 0 AndAlso LayoutsList.SelectedItems.Count = 0 Then
            With LayoutsList.Items(0)
                .Selected = True
                .Focused = True
            End With
        End If

        RefreshLayoutCommand()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Matches by ID rather than by reference, because an imported layout is a new object standing
    ''' for a listed one. The Tag is replaced so later actions use the updated object. If no item
    ''' matches, nothing changes.
    ''' </summary>
    Private Sub UpdateListItem(ByVal layout As Layout)
        Dim item As ListViewItem

        For Each item In LayoutsList.Items
            If CType(item.Tag, Layout).ID = layout.ID Then
                If _showOwner Then
                    ' An ownerless layout shows its bare title even in owner mode, avoiding an
                    ' empty " ()".
                    If layout.Owner = "" Then
                        item.Text = layout.Title
                    Else
                        item.Text = layout.Title & " (" & layout.Owner & ")"
                    End If
                Else
                    item.Text = layout.Title
                End If

                SetItemIcon(item, layout)
                item.Tag = layout
                ' Stops at the first match; only one item per ID is expected.
                Exit For
            End If
        Next
    End Sub

    Private Sub AddLayoutToList(ByVal layout As Layout, Optional ByVal selected As Boolean = False)
        Dim item As ListViewItem

        item = LayoutsList.Items.Add(layout.Title)

        With item
            If _showOwner Then
                If layout.Owner <> "" Then
                    .Text = .Text & " (" & layout.Owner & ")"
                End If
            End If

            SetItemIcon(item, layout)
            .Tag = layout

            If selected Then
                .Selected = True
                .Focused = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Icon 0 marks the layout whose ID equals the current user's DefaultLayout registry setting
    ''' for the open database; otherwise 2 means no owner and 1 means owned. The default check comes
    ''' first, so it wins over ownership. The registry is read once per call, which is once per item
    ''' during LoadList.
    ''' </summary>
    Private Shared Sub SetItemIcon(ByVal item As ListViewItem, ByVal layout As Layout)
        If layout.ID = Instances.Application.Registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Dashboard\Options\" & Instances.Application.Database.DatabaseID, "DefaultLayout", "", False) Then
            item.ImageIndex = 0
        ElseIf layout.Owner = "" Then
            item.ImageIndex = 2
        Else
            item.ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Both permission branches give the same result, so New and Import are enabled if the user may
    ''' create either group or personal layouts. It runs only once, from the Load handler.
    ''' </summary>
    Private Sub RefreshCommand()
        Dim state As Janus.Windows.UI.InheritableBoolean

        If Instances.Application.Security.CheckSystemAccess(Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID, "") Then
            state = Janus.Windows.UI.InheritableBoolean.True
        ElseIf Instances.Application.Security.CheckSystemAccess(Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID, "") Then
            state = Janus.Windows.UI.InheritableBoolean.True
        Else
            state = Janus.Windows.UI.InheritableBoolean.False
        End If
        NewCommand.Enabled = state
        ImportCommand.Enabled = state
    End Sub

    ''' <summary>
    ''' The layout commands need exactly one selected item; otherwise layout stays Nothing, and
    ''' every command and the OK button are disabled. Example: a system layout that is not
    ''' read-only, with the edition setting off, gets Export and Delete disabled and Properties
    ''' enabled; with the setting on, all three are enabled.
    ''' </summary>
    Private Sub RefreshLayoutCommand()
        Dim isReadOnly, isSystem, elevate As Boolean
        Dim layout As Layout

        layout = Nothing
        ' This setting lifts the system-layout restriction on Export and Delete, but not the
        ' read-only restriction.
        elevate = CType(Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardAllowSystemLayoutsEdition), Boolean)

        If LayoutsList.SelectedItems.Count = 1 Then
            layout = CType(LayoutsList.SelectedItems(0).Tag, Layout)
            isSystem = layout.IsSystem
            isReadOnly = layout.ReadOnly
        End If

        OKButton.Enabled = Not layout Is Nothing
        ExportCommand.Enabled = Instances.Application.Utils.BooleanToJanusBoolean((Not layout Is Nothing) And (Not isSystem Or elevate))
        DeleteCommand.Enabled = Instances.Application.Utils.BooleanToJanusBoolean((Not layout Is Nothing) And Not isReadOnly And (Not isSystem Or elevate))
        PropertiesCommand.Enabled = Instances.Application.Utils.BooleanToJanusBoolean((Not layout Is Nothing) And Not isReadOnly)
    End Sub

    Private Sub OpenLayout()
        If LayoutsList.SelectedItems.Count = 1 Then
            Cursor.Current = Cursors.WaitCursor
            Dim layout As Layout = CType(LayoutsList.SelectedItems(0).Tag, Layout)
            ' The dialog closes, and _layout is set, only when LoadData returns True; on failure
            ' the dialog stays open with the same selection.
            If layout.LoadData() Then _layout = layout : Close()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The layout is saved and its list item refreshed only when the properties dialog returns
    ''' True; the Boolean result tells whether that happened.
    ''' </summary>
    Private Function ShowLayoutProperties() As Boolean
        Dim layout As Layout
        Dim properties As New LayoutProperties

        If LayoutsList.SelectedItems.Count = 1 Then
            layout = CType(LayoutsList.SelectedItems(0).Tag, Layout)

            If properties.Display(Me, layout, False) Then
                layout.Save(False, False, True, False)
                UpdateListItem(layout)
                SetItemIcon(LayoutsList.SelectedItems(0), layout)

                Return True
            End If
        End If

        Return False
    End Function

    Private Sub CreateLayout()
        Dim layout As Layout
        Dim properties As New LayoutProperties

        ' The layout limit is checked before anything is created; when it is reached, only the
        ' limit message is shown.
        If Utils.CanCreateNewLayout() Then
            layout = New Layout
            layout.Name = "New Layout"
            ' A cancelled properties dialog discards the new layout, so nothing is saved or
            ' listed; on confirmation it is added and selected.
            If properties.Display(Me, layout) Then
                layout.Save(True, False, True, False)
                AddLayoutToList(layout, True)
            End If
        Else
            Utils.ShowMaxLayoutMessage()
        End If
    End Sub

    Private Sub DeleteLayout()
        Dim layout As Layout

        If LayoutsList.SelectedItems.Count = 1 Then
            layout = CType(LayoutsList.SelectedItems(0).Tag, Layout)
            ' The question defaults to No (Button2), so pressing Enter does not delete.
            If MessageBox.Show(Me, String.Format(Instances.Resources.GetText(Lang.DeleteLayoutX, "Common"), layout.Title), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' The item is removed only after Delete returns True, keeping the list in step
                ' with what was stored.
                If layout.Delete() Then
                    LayoutsList.Items.Remove(LayoutsList.SelectedItems(0))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Import and export share this filter, so exported files can be found again by the import
    ''' dialog.
    ''' </summary>
    Private Shared Function GetLayoutDialogFilter() As String
        Return "Dashboard Layout|*.ddl"
    End Function

    ''' <summary>
    ''' The file name is asked for before the selection is checked. The layout's data is loaded
    ''' before Export, and nothing is written if the load fails or Export returns Nothing.
    ''' </summary>
    Private Sub ExportLayout()
        Dim dialog As New SaveFileDialog
        Dim layout As Layout
        Dim doc As Xml.XmlDocument

        With dialog
            .Filter = GetLayoutDialogFilter()
            .RestoreDirectory = True
        End With

        If dialog.ShowDialog(Me) = DialogResult.OK Then
            If LayoutsList.SelectedItems.Count = 1 Then
                Cursor.Current = Cursors.WaitCursor
                layout = CType(LayoutsList.SelectedItems(0).Tag, Layout)
                If layout.LoadData(False) Then
                    doc = layout.Export()
                    If Not doc Is Nothing Then
                        doc.Save(dialog.FileName)
                    End If
                End If
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the layout limit, parses the chosen file and builds a Layout from it. It then either
    ''' overwrites the stored layout with the same ID or saves the file as a new layout after the
    ''' properties dialog. Returns the saved layout, or Nothing on cancel, parse error or failure.
    ''' </summary>
    Private Function ImportLayout() As Layout
        Dim dialog As New OpenFileDialog
        Dim doc As Xml.XmlDocument
        Dim imported, matching As Layout
        Dim result As DialogResult
        Dim properties As LayoutProperties
        Dim isOverwrite As Boolean

        If Utils.CanCreateNewLayout() Then
            With dialog
                .InitialDirectory = Instances.Application.Path & "Dashboard Layouts"
                .Filter = GetLayoutDialogFilter()
                .RestoreDirectory = True
            End With

            If dialog.ShowDialog(Me) = DialogResult.OK Then
                doc = New Xml.XmlDocument
                ' With no resolver, loading the file does not fetch external resources such as
                ' DTDs or entities.
                doc.XmlResolver = Nothing

                imported = New Layout
                Try
                    doc.Load(dialog.FileName)
                Catch ex As Xml.XmlException
                    MessageBox.Show(Me, ex.Message, Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                End Try
                If imported.Import(doc) Then
                    matching = GetLayoutFromDatabase(imported.ID)
                    If Not matching Is Nothing Then
                        ' A system layout with a matching ID is always overwritten without asking
                        ' the user.
                        If imported.IsSystem Then
                            result = DialogResult.Yes
                        Else
                            result = MessageBox.Show(Instances.Resources.GetText(Lang.LayoutAlreadyExists, "Common"), Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        End If
                        Select Case result
                            Case DialogResult.Cancel : Return Nothing
                            Case DialogResult.Yes : imported.ID = matching.ID
                            ' Choosing No keeps both layouts by giving the import a fresh
                            ' upper-case GUID in braces ("B" format).
                            Case DialogResult.No : imported.ID = Guid.NewGuid.ToString("B").ToUpper(Globalization.CultureInfo.InvariantCulture)
                        End Select
                        If result = DialogResult.Yes Then
                            isOverwrite = True
                            ' On overwrite the stored layout's permissions and creation details
                            ' are carried over, so replacing its contents does not reset who
                            ' created it or who may use it.
                            Instances.Application.Security.SetDashboardLayoutPermissionsFromDashboardLayout(matching.ID, imported.ID, True)
                            imported.CreatedBy = matching.CreatedBy
                            imported.CreatedDate = matching.CreatedDate
                        End If
                    End If

                    imported.RefreshPermissions()
                    If isOverwrite Then
                        ' Overwrites skip the properties dialog and replace the existing list item
                        ' in place instead of adding a duplicate.
                        imported.Save(True, False, True, True)
                        UpdateListItem(imported)
                        Return imported
                    Else
                        properties = New LayoutProperties
                        If properties.Display(Me, imported) Then
                            ' A new import is listed only if the save succeeds.
                            If imported.Save(True, False, True, False) Then
                                AddLayoutToList(imported, True)
                                Return imported
                            End If
                        End If
                    End If
                End If
            End If
        Else
            Utils.ShowMaxLayoutMessage()
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a layout only when loading by ID succeeds and yields exactly one result; zero or
    ''' several give Nothing.
    ''' </summary>
    Private Shared Function GetLayoutFromDatabase(ByVal id As String) As Layout
        Dim layouts As LayoutsCollection

        layouts = New LayoutsCollection
        If layouts.Load(id, True) AndAlso layouts.Count = 1 Then
            Return layouts(0)
        End If

        Return Nothing
    End Function

    Private Sub AutoSizeCol()
        ' Width -2 tells the ListView to size the column to fit, filling the remaining width; this
        ' is reapplied on every resize.
        LayoutsList.Columns(0).Width = -2
    End Sub

#Region " Event Handlers "

    Private Sub LayoutManager_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        AutoSizeCol()
    End Sub

    Private Sub LayoutManager_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Form initialisation and restoring the window settings run before the list is filled, so
        ' the first fill sees the final column size.
        Instances.Application.Utils.InitializeForm(Me, "Common")
        Instances.Application.Utils.RestoreWindowSettings(Me, "Dashboard\Layout Manager")
        LoadList()
        RefreshCommand()
    End Sub

    Private Sub LayoutManager_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        ' Uses the same settings key as the Load handler, so size and position persist between
        ' openings.
        Instances.Application.Utils.SaveWindowSettings(Me, "Dashboard\Layout Manager")
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        OpenLayout()
    End Sub

    Private Sub LayoutsList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LayoutsList.SelectedIndexChanged
        RefreshLayoutCommand()
    End Sub

    Private Sub LayoutsList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles LayoutsList.DoubleClick
        OpenLayout()
    End Sub

    Private Sub LayoutsList_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LayoutsList.MouseMove
    End Sub

    Private Sub TitleLabel_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TitleLabel.MouseDown
        ' Only a power user holding Shift and right-clicking the title reloads the list with all
        ' personal layouts and their owner names.
        If Instances.Application.Security.CurrentUser.PowerUser And e.Button = MouseButtons.Right And Instances.Application.Utils.UtilsObject.KeyShiftIsDown Then
            LoadList(True)
        End If
    End Sub

    Private Sub DeleteCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles DeleteCommand.Click
        DeleteLayout()
    End Sub

    Private Sub ExportCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles ExportCommand.Click
        ExportLayout()
    End Sub

    Private Sub ImportCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles ImportCommand.Click
        ' The returned layout is not needed here, because ImportLayout has already updated the
        ' list.
        ImportLayout()
    End Sub

    Private Sub NewCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles NewCommand.Click
        CreateLayout()
    End Sub

    Private Sub PropertiesCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles PropertiesCommand.Click
        ShowLayoutProperties()
    End Sub

#End Region

End Class
