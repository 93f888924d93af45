' Lets the user pick recipients from a checkable list and send the same text message to each of
' them. Display fills the list with each user's display name, stores the User object in the item's
' Tag and shows the form, and OK reads those tags back to send. The OK button and the SelectAll
' checkbox are kept in step by the item-check, select-all and text-change handlers: OK is enabled
' only with message text and some recipient checked, and SelectAll shows whether none, some or all
' items are checked.
Partial Public Class Broadcast
    Inherits Tordezo.Core.TranslatableForm

    ''' <summary>
    ''' Set while SelectAll_Click checks or unchecks every item itself, so UsersList_ItemCheck skips
    ''' recounting on each of those changes.
    ''' </summary>
    Dim _ignoreUsersListItemChecked As Boolean

#Region " Public Methods "

    Public Sub Display(ByVal selectedUser As User, ByVal users As UsersCollection)
        Dim user As User
        With UsersList.Items
            .Clear()
            For Each user In users
                With .Add(user.DisplayName)
                    .Tag = user
                    ' Only the item holding the same instance as selectedUser starts checked; if
                    ' selectedUser is Nothing, no item starts checked.
                    If Not selectedUser Is Nothing AndAlso user Is selectedUser Then
                        .Checked = True
                    End If
                End With
            Next
        End With
        Show()
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub Broadcast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")
        ' Uses the same key as SaveWindowSettings on close, so the saved window settings are
        ' restored next time.
        Foundation.Instances.Application.Utils.RestoreWindowSettings(Me, "Messenger.Broadcast")
    End Sub

    Private Sub Broadcast_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        Foundation.Instances.Application.Utils.SaveWindowSettings(Me, "Messenger.Broadcast")
    End Sub

    Private Sub Broadcast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Close()
    End Sub

    Private Sub UsersList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles UsersList.ItemCheck
        If Not _ignoreUsersListItemChecked Then
            Dim checkedCount As Long
            ' ItemCheck fires before the item's state changes, so the toggled item is counted by
            ' e.NewValue and the others by their current Checked value.
            For Each item As System.Windows.Forms.ListViewItem In UsersList.Items
                If item.Index = e.Index Then
                    If e.NewValue = CheckState.Checked Then checkedCount += 1
                ElseIf item.Checked Then
                    checkedCount += 1
                End If
            Next
            ' Case 0 is tested first, so an empty list lands there. With 3 users and 2 checked,
            ' SelectAll becomes Indeterminate and OK is enabled only if there is text.
            Select Case checkedCount
                Case 0
                    Ok.Enabled = False
                    SelectAll.CheckState = CheckState.Unchecked
                Case UsersList.Items.Count
                    Ok.Enabled = (MessageTextBox.Text <> "")
                    SelectAll.CheckState = CheckState.Checked
                Case Else
                    Ok.Enabled = (MessageTextBox.Text <> "")
                    SelectAll.CheckState = CheckState.Indeterminate
            End Select
        End If
    End Sub

    Private Sub SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAll.Click
        _ignoreUsersListItemChecked = True
        For Each i As ListViewItem In UsersList.Items
            i.Checked = SelectAll.Checked
        Next
        If SelectAll.Checked Then Ok.Enabled = (MessageTextBox.Text <> "") Else Ok.Enabled = False
        _ignoreUsersListItemChecked = False
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click
        For Each i As ListViewItem In UsersList.Items
            ' Tag holds the User object stored by Display.
            If i.Checked Then CType(i.Tag, User).SendMessage(MessageTextBox.Text)
        Next
        Close()
    End Sub

    Private Sub MessageTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageTextBox.TextChanged
        ' SelectAll's state stands in for whether any user is checked.
        Ok.Enabled = (MessageTextBox.Text <> "") And (SelectAll.CheckState <> CheckState.Unchecked)
    End Sub

#End Region

End Class
