' Editor for the assembly-creation action. After the base load or save, it copies the item ID and
' the demand-forecast flag between the form controls and the action's data, so both directions
' handle the same two fields.
Imports Tordezo.Core.Actions

Namespace AssemblyCreation
Public Class ActionEditor
    Inherits Tordezo.Core.Actions.ActionEditor

    Private ReadOnly Property Action() As Tordezo.Accounting.Actions.Mrp.AssemblyCreation.Action
        Get
            Return CType(MyBase.Action, Tordezo.Accounting.Actions.Mrp.AssemblyCreation.Action)
        End Get
    End Property

    Protected Overrides Sub LoadActionData()
        MyBase.LoadActionData()

        itemID.Text = Action.ActionData.ItemID
        AdjustQuantityWithDemandForecast.Checked = Action.ActionData.AdjustQuantityWithDemandForecast
    End Sub

    Protected Overrides Sub SaveActionData()
        MyBase.SaveActionData()

        Action.ActionData.ItemID = itemID.Text
        Action.ActionData.AdjustQuantityWithDemandForecast = AdjustQuantityWithDemandForecast.Checked
    End Sub
End Class
End Namespace
