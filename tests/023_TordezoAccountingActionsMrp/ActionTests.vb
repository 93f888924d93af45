Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The purchase order action as the core's action engine and the designer use it: its editor
''' fills the action's data, and a run whose supplier does not resolve to a number does nothing.
''' </summary>
Public Class ActionTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    <Fact>
    Public Sub TheEditorFillsTheActionData()
        Dim action As New PurchaseOrderCreation.Action()
        action.ActionData.SupplierID = "12"
        Dim timer As New Timer() With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each form As Form In System.Windows.Forms.Application.OpenForms
                    If TypeOf form Is PurchaseOrderCreation.ActionEditor AndAlso form.Visible Then
                        timer.Stop()
                        ' The editor shows the data it was given, and the name defaults to the description.
                        Dim supplier As TextBox = CType(form.GetType().GetProperty("supplierID", Flags).GetValue(form, Nothing), TextBox)
                        Assert.Equal("12", supplier.Text)
                        supplier.Text = "[SuppId]"
                        CType(form.GetType().GetProperty("warehouseEmail", Flags).GetValue(form, Nothing), TextBox).Text = "warehouse@example.com"
                        GetType(Tordezo.Core.Actions.ActionEditor).GetMethod("OK_Click", Flags).Invoke(form, New Object() {form, EventArgs.Empty})
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()

        Assert.True(action.ShowEditor())
        Assert.Equal("[SuppId]", action.ActionData.SupplierID)
        Assert.Equal("warehouse@example.com", action.ActionData.WarehouseEmail)
        Assert.Equal(action.Description, action.Name)
    End Sub

    <Fact>
    Public Sub ASupplierThatIsNotANumberCreatesNothing()
        Dim action As New PurchaseOrderCreation.Action()
        action.ActionData.SupplierID = "none"
        Assert.False(action.Execute(New LormeVio.CProperties()))
    End Sub

End Class
