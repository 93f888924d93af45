' Modal dialog for naming an action. The caller hands an IAction to Show. On load, the form copies
' the action's name into actionName. On OK, it validates the name and writes it back. Show then
' reports whether the dialog ended with OK. Subclasses extend it through the overridable
' ValidateForm, LoadActionData and SaveActionData, which all work on the _action field set just
' before the dialog opens.
Imports BelraRen
Imports RalleRix
Imports LormeVio

Namespace Core.Actions

<CLSCompliant(False)> _
Partial Public Class ActionEditor
    Inherits Form
    Implements IActionEditor

    Private _action As IAction

    Public Overloads Function [Show](ByRef Action As IAction) As Boolean
        Return IActionEditor_Show(Action)
    End Function

    Public Overloads Function [Show](ByRef Action As IAction, ByRef Properties As CProperties) As Boolean
        Return IActionEditor_Show(Action, Properties)
    End Function

    ''' <summary>
    ''' The action must be stored before ShowDialog so the load and OK handlers can reach it.
    ''' DialogResult is read before Dispose, and because the form is disposed here, an instance can
    ''' be shown only once.
    ''' </summary>
    Private Function IActionEditor_Show(ByRef Action As IAction, Optional ByRef Properties As CProperties = Nothing) As Boolean Implements _IActionEditor.Show
        Dim IsOk As Boolean = False

        _action = Action
        ShowDialog()
        IsOk = DialogResult = DialogResult.OK
        Dispose()
        Return IsOk

    End Function

    Private Sub ActionEditor_Load(ByVal sender As Object, ByVal e As EventArgs)

        If _action Is Nothing = False Then
            LoadActionData()
            Me.Text = _action.Description
            lblTitle.Text = _action.Description
        End If
    End Sub

    Protected Overridable Function ValidateForm() As Boolean
        ' A name made only of whitespace trims to empty, so it is rejected like a blank one.
        If actionName.Text.Trim = String.Empty Then
            Application.GetInstance().ShowMessage(Resources.GetInstance.GetText(106, "Actions"))

            Return False
        End If
        Return True
    End Function

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs)
        If ValidateForm() Then
            SaveActionData()
            ' Setting DialogResult on a modal form closes it, so an invalid name keeps the dialog
            ' open for correction.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Protected Overridable Sub LoadActionData()
        ' Only a Nothing name falls back to the description; an empty-string name is shown as
        ' empty.
        If _action.Name Is Nothing = True Then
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
