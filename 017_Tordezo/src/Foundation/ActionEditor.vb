' A modal dialog that edits an action's name: Show keeps the action and runs the dialog, Load
' fills the name box, and OK validates before writing the name back. The form disposes itself once
' Show returns.
Namespace Foundation
Public Class ActionEditor
    Implements BelraRen.IActionEditor

    Private _action As RalleRix.IAction

#Region "IActionEditor Implementation "

    Private Function Show(ByRef Action As RalleRix.IAction, Optional ByRef Properties As LormeVio.CProperties = Nothing) As Boolean Implements BelraRen._IActionEditor.Show

        _action = Action

        Me.ShowDialog()
        ' True only when OK_Click passed validation and set OK; any other close returns False and
        ' leaves the name unchanged.
        Show = Me.DialogResult = DialogResult.OK

        Me.Dispose()

    End Function
#End Region

    Private Sub ActionEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not _action Is Nothing Then

            LoadActionData()

            Me.Text = _action.Description
            lblTitle.Text = _action.Description


        End If
    End Sub


    Protected Overridable Function ValidateForm() As Boolean
        ' In VB an empty string equals Nothing, so a blank or spaces-only name is rejected.
        If Trim(actionName.Text) = Nothing Then
            Application.ShowMessage(Application.Languages.GetText(106, "Actions"))
            Return False
        End If
        Return True
    End Function

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        If ValidateForm() Then
            SaveActionData()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub


    Protected Overridable Sub LoadActionData()

        ' An action with no name yet shows its description as the starting text.
        If _action.Name Is Nothing Then
            actionName.Text = _action.Description
        Else
            actionName.Text = _action.Name
        End If

    End Sub

    Protected Overridable Sub SaveActionData()
        _action.Name = actionName.Text
    End Sub

    Protected ReadOnly Property Action() As Object
        Get
            Return _action
        End Get
    End Property
End Class
End Namespace
