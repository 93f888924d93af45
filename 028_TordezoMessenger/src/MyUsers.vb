''' <summary>
''' Lets the current user pick which users stay visible: a list entry is checked unless its user
''' name is in a private copy of the hidden-users table. Each item check adds or removes a name in
''' that copy and refreshes the tri-state select-all box. Only OK saves the names and makes Display
''' return True, though HiddenUsers returns the edited copy either way.
''' </summary>
Public Class MyUsers
    Inherits Tordezo.Core.TranslatableForm
    Private _users As UsersCollection
    Private _hiddenUsers As Hashtable
    Private _ignoreItemCheck As Boolean
    Private _updatingCheckState As Boolean
    Private _result As Boolean
    Public Sub New(ByVal users As UsersCollection, ByVal hiddenUsers As Hashtable)
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me._users = users
        ' Cloned so that edits stay out of the caller's table until the caller reads HiddenUsers.
        Me._hiddenUsers = DirectCast(hiddenUsers.Clone, Hashtable)
    End Sub
    Public ReadOnly Property HiddenUsers() As Hashtable
        Get
            Return Me._hiddenUsers
        End Get
    End Property
    Public Function Display() As Boolean
        Me.ShowDialog()
        Return Me._result
    End Function
    Private Sub FillUsers()
        Me.SelectedUsers.Items.Clear()
        Me.SelectedUsers.Items.AddRange(Me._users.InnerList.ToArray)

        Dim i As Integer

        ' Suppresses the ItemCheck handler while the list is filled; otherwise unchecking a hidden
        ' user would Add a key already in the table and throw.
        Me._ignoreItemCheck = True

        For i = 0 To Me.SelectedUsers.Items.Count - 1
            Me.SelectedUsers.SetItemChecked(i, Not Me._hiddenUsers.Contains(DirectCast(Me.SelectedUsers.Items(i), User).UserName))
        Next


        Me._ignoreItemCheck = False
    End Sub
    Private Sub SaveHiddenUsers()
        ' Sized to the count, so an empty table gives a zero-length array; the semicolon-joined
        ' names go into the current user's DynaUsers row.
        Dim tempUsers(Me._hiddenUsers.Count - 1) As String
        Me._hiddenUsers.Values.CopyTo(tempUsers, 0)

        Dim sql As String = "UPDATE DynaUsers SET HiddenUsers = @1 WHERE UserGUID = @2"
        Tordezo.Foundation.Instances.Application.Database.ExecuteNonQuery(sql, Nothing, String.Join(";", tempUsers), Tordezo.Foundation.Instances.Application.Security.CurrentUser.GUID)
    End Sub
    Private Sub UpdateCheckState()
        Me._updatingCheckState = True
        ' The visible count sets the box. With 5 users, 0 hidden gives 5 (Checked), 5 hidden gives
        ' 0 (Unchecked), and 2 hidden gives 3 (Indeterminate); an empty list also lands on
        ' Unchecked.
        Select Case Me.SelectedUsers.Items.Count - Me._hiddenUsers.Count
            Case Is = 0
                Me.SelectAllCheckbox.CheckState = CheckState.Unchecked
            Case Is = Me.SelectedUsers.Items.Count
                Me.SelectAllCheckbox.CheckState = CheckState.Checked
            Case Else
                Me.SelectAllCheckbox.CheckState = CheckState.Indeterminate
        End Select
        Me._updatingCheckState = False
    End Sub
    Private Sub MyUsers_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Tordezo.Foundation.Instances.Application.Utils.SaveWindowSettings(Me, "Messenger.MyUsers")
    End Sub
    Private Sub MyUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Tordezo.Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")
        Tordezo.Foundation.Instances.Application.Utils.RestoreWindowSettings(Me, "Messenger.MyUsers")

        Me.FillUsers()

        Me.UpdateCheckState()
    End Sub
    Private Sub SelectedUsers_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles SelectedUsers.ItemCheck
        If Not Me._ignoreItemCheck Then
            Dim selectedUser As User = DirectCast(Me.SelectedUsers.Items(e.Index), User)

            ' ItemCheck fires before the item changes, so the new state comes from e.NewValue; a
            ' checked user is visible and leaves the hidden table.
            If e.NewValue = CheckState.Checked Then
                Me._hiddenUsers.Remove(selectedUser.UserName)
            Else
                Me._hiddenUsers.Add(selectedUser.UserName, selectedUser.UserName)
            End If

            Me.UpdateCheckState()
        End If
    End Sub
    Private Sub OKUIButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKUIButton.Click
        Me.SaveHiddenUsers()
        Me._result = True
        Me.Close()
    End Sub
    Private Sub SelectAllCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllCheckbox.CheckedChanged
        ' Skips changes made by UpdateCheckState, so refreshing the box never rewrites every item;
        ' changes made below pass through the ItemCheck handler, which keeps the hidden table in
        ' step.
        If Me._updatingCheckState Then Return
        If Me.SelectAllCheckbox.Checked Then
            Dim i As Integer

            For i = 0 To Me.SelectedUsers.Items.Count - 1
                Me.SelectedUsers.SetItemChecked(i, True)
            Next
        Else
            Dim i As Integer

            For i = 0 To Me.SelectedUsers.Items.Count - 1
                Me.SelectedUsers.SetItemChecked(i, False)
            Next
        End If
    End Sub
End Class
