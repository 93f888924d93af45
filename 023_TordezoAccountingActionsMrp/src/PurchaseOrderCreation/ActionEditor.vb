' Moves the warehouse email and supplier ID between the action's data and two text boxes, calling
' the base class first when loading and when saving.
Namespace PurchaseOrderCreation
Public Class ActionEditor

    ''' <summary>
    ''' Casts the base action to this namespace's Action; any other action type makes CType throw.
    ''' </summary>
    Private ReadOnly Property Action() As Action
        Get
            Return CType(MyBase.Action, Action)
        End Get
    End Property

    Protected Overrides Sub LoadActionData()
        MyBase.LoadActionData()

        warehouseEmail.Text = Action.ActionData.WarehouseEmail
        supplierID.Text = Action.ActionData.SupplierID

    End Sub

    Protected Overrides Sub SaveActionData()
        MyBase.SaveActionData()

        Action.ActionData.WarehouseEmail = warehouseEmail.Text
        Action.ActionData.SupplierID = supplierID.Text

    End Sub

End Class
End Namespace
