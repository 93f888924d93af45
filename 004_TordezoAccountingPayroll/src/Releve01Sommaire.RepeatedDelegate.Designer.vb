Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet

    Public Delegate Sub TaxeCompensatoireRowChangeEventHandler(ByVal sender As Object, ByVal e As TaxeCompensatoireRowChangeEvent)
End Class
