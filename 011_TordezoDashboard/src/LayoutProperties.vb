' Lets the user rename a dashboard layout and choose whether it is personal, then writes those
' choices back onto the given Layout object. Display opens the form as a modal dialog, and the
' Load handler then sets up the controls from the dashboard edition, the user's permissions and
' the layout's system flag. Clicking OK runs Save, which changes the Layout in memory and sets
' _saved, and Display returns that flag. The form disposes itself before Display returns, so each
' instance serves only one call.
Imports Tordezo.Foundation.Instances.Application.UI
Imports Tordezo.Foundation.Instances.Application.Utils
Imports Tordezo.Foundation.Instances.Application.Settings
Imports Tordezo.Foundation.Instances.Application
Imports Tordezo.Foundation.Instances.Resources
Imports Tordezo.Foundation.Instances

Public Class LayoutProperties
	Inherits Tordezo.Core.TranslatableForm

	' Indicates a succesful save action
	Private _saved As Boolean

	' The Layout instance being edited
	Private _layout As Layout

	' Indicates the current action is duplication of a selected Layout
	Private _duplicate As Boolean

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	Overloads Function Display(ByVal owner As IWin32Window, ByVal layout As Layout) As Boolean
		Return Display(owner, layout, False)
	End Function

	Overloads Function Display(ByVal owner As IWin32Window, ByVal layout As Layout, ByVal duplicate As Boolean) As Boolean
		_layout = layout
		_duplicate = duplicate

		' ShowDialog blocks until the form closes, so _saved already holds the outcome when it is
		' returned below.
		ShowDialog(owner)
		Dispose()

		Return _saved
	End Function

	Private Sub LayoutProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")

		If _duplicate Then
			' A duplicate gets its layout title plus the localized "Copy" text, for example
			' "Sales" becomes "Sales Copy" in English.
			NameTextBox.Text = _layout.Title & " " & Foundation.Instances.Resources.GetText(Lang.Copy, "Common")
		Else
			NameTextBox.Text = _layout.Name
		End If

		If Foundation.Instances.Application.LicensingHelper.DashboardEdition = RalleRix.DashboardEditionEnum.ddeStandard Then
			' Standard Edition, disable personal layouts
			PersonalLayoutCheckBox.Enabled = False
			PersonalLayoutCheckBox.Checked = False
		Else
			' Professional Edition, check the corresponding permissions
			If Foundation.Instances.Application.Security.CheckSystemAccess(Foundation.Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID, "") Then
				If Foundation.Instances.Application.Security.CheckSystemAccess(Foundation.Instances.Application.Security.PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID, "") Then
					PersonalLayoutCheckBox.Checked = (_layout.Owner <> "")
				Else
					PersonalLayoutCheckBox.Enabled = False
					PersonalLayoutCheckBox.Checked = False
				End If
			Else
				PersonalLayoutCheckBox.Enabled = False
				PersonalLayoutCheckBox.Checked = True
			End If
		End If

		' System layouts being edited rather than duplicated cannot become personal, and their
		' name stays locked unless the setting allows it.
		If _layout.IsSystem And Not _duplicate Then
			If CBool(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasDashboardAllowSystemLayoutsEdition)) = False Then
				NameTextBox.Enabled = False
				OKButton.Select()
			End If
			PersonalLayoutCheckBox.Enabled = False
		End If

		' This runs after the checkbox is set, because CheckedChanged may have re-enabled the
		' button. A layout with no ID yet has nothing to attach permissions to.
		If _layout.ID = "" Then
			PermissionsButton.Enabled = False
		End If
	End Sub

	Private Function Save() As Boolean
		' A disabled name box keeps the stored name, so a locked system layout name is never
		' overwritten.
		If NameTextBox.Enabled Then _layout.Name = NameTextBox.Text

		If PersonalLayoutCheckBox.Checked Then
			If _layout.Owner = "" Then _layout.Owner = Foundation.Instances.Application.Security.CurrentUser.UserName
			' Making a layout personal gives it to the current user if it has no owner, and
			' removes its layout permissions.
			Foundation.Instances.Application.Security.RemoveDashboardLayoutPermissionsByID(_layout.ID, "", True)
		Else
			_layout.Owner = ""
			' For a shared duplicate, CopyPermissionsFromLayoutID records the layout's current ID.
			If _duplicate Then _layout.CopyPermissionsFromLayoutID = _layout.ID
		End If

		_saved = True

		Return True
	End Function

	Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
		If Save() Then
			Me.Close()
		End If
	End Sub

	Private Sub PersonalLayoutCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalLayoutCheckBox.CheckedChanged
		' Personal layouts cannot have permissions assigned, so the button is enabled only while
		' the box is unchecked.
		PermissionsButton.Enabled = Not PersonalLayoutCheckBox.Checked
	End Sub

	Private Sub PermissionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PermissionsButton.Click
		' The wait cursor is shown while the user list loads.
		Cursor.Current = Cursors.WaitCursor

		Dim users As RalleRix.CUsers
		users = New RalleRix.CUsersClass
		users.Load()

		Cursor.Current = Cursors.Default

		Foundation.Instances.Application.Security.ShowDashboardLayoutPermissions(Foundation.Instances.Resources.GetText(Lang.LayoutPermissions, "Common"), _layout.ID, "", Foundation.Instances.Application.Security.GetPermissionItems(Foundation.Instances.Application.Utils.GetPermissionViewGUID, Foundation.Instances.Application.Utils.GetPermissionEditGUID))
	End Sub
End Class
