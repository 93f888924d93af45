' Holds the action's settings. SupplierID is a string so it can hold a dynamic expression that is
' parsed to an integer at execution, and WarehouseEmail receives over-maximum alerts.
Namespace PurchaseOrderCreation
Public Class ActionData
    Private _supplierID As String
    Private _warehouseEmail As String

    Public Property SupplierID() As String
        Get
            Return _supplierID
        End Get
        Set(ByVal value As String)
            _supplierID = value
        End Set
    End Property

    Public Property WarehouseEmail() As String
        Get
            Return _warehouseEmail
        End Get
        Set(ByVal value As String)
            _warehouseEmail = value
        End Set
    End Property
End Class
End Namespace
