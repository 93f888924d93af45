Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Xunit

' The two test classes share the framework's one application: run them one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The two actions run as the core's action engine runs them (Execute with their properties), on
''' the company's stock, sales and purchase prices: the quantities they assemble and order, and the
''' mail to the warehouse when an order goes over the item's maximum.
''' </summary>
Public Class QuantityTests
    Implements IClassFixture(Of ErpFixture)

    Private ReadOnly _erp As ErpFixture

    Public Sub New(ByVal erp As ErpFixture)
        _erp = erp
    End Sub

    Private Function Insert(ByVal sql As String, ByVal table As String, ByVal id As String, ByVal ParamArray values() As Object) As Integer
        _erp.Application.Database.Connection.ExecuteScalar(sql, Nothing, -1, values)
        Return CInt(_erp.Scalar("SELECT MAX(" & id & ") FROM " & table))
    End Function

    Private Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return _erp.Application.Database.Connection.ExecuteScalar(sql, Nothing, -1, values)
    End Function

    <Fact>
    Public Sub AssembliesCoverWhatStockCanAndBackorderTheRest()
        ' Min 10, max 50, 5 on hand, 10 on a sales order: 50 + 10 - 5 = 55 to build; 12 can be
        ' assembled from stock, so 12 go in stock and 43 on backorder, each with the kit's components.
        Dim kit As Integer = Insert("INSERT INTO Item (ItemId, Descr1, MinLvl, MaxLvl, QtyOnHandAssemb, IsAssembly) VALUES ('KIT', 'Kit', 10, 50, 12, 1)", "Item", "InItemId")
        Dim part As Integer = Insert("INSERT INTO Item (ItemId, Descr1, Cost) VALUES ('PART', 'Part', 1.5)", "Item", "InItemId")
        Insert("INSERT INTO ItemKitDet (ExItemKitId, ExItemId, Qty) VALUES (?, ?, 2)", "ItemKitDet", "ID", kit, part)
        Insert("INSERT INTO InventTrx (ExItemId, TrxDate, Qty) VALUES (?, ?, 5)", "InventTrx", "ID", kit, Date.Today.AddDays(-3))
        Dim order As Integer = Insert("INSERT INTO InvoiHdr (InvoiType, InvoiDate) VALUES (51, ?)", "InvoiHdr", "InInvoiId", Date.Today.AddDays(-1))
        Insert("INSERT INTO InvoiDet (ExInvoiId, ExItemId, Qty) VALUES (?, ?, 10)", "InvoiDet", "ID", order, kit)

        Dim action As New AssemblyCreation.Action()
        action.ActionData.ItemID = kit.ToString()
        Assert.True(action.Execute(New LormeVio.CProperties()))

        Assert.Equal(12D, CDec(Scalar("SELECT BuildQty FROM AssemblyHdr WHERE ExItemId = ? AND (Backorder = 0 OR Backorder IS NULL)", kit)))
        Assert.Equal(43D, CDec(Scalar("SELECT BuildQty FROM AssemblyHdr WHERE ExItemId = ? AND Backorder <> 0", kit)))
        Assert.Equal(110D, CDec(Scalar("SELECT SUM(AssemblyDet.Qty) FROM AssemblyDet INNER JOIN AssemblyHdr ON AssemblyHdr.ID = AssemblyDet.ExId WHERE AssemblyHdr.ExItemId = ?", kit)))
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM AuditTrial WHERE Source = 'ASB'")))

        ' Run again: the two assemblies are now planned (12 + 43 + 5 on hand covers the order and the minimum), so nothing more is built.
        Assert.True(action.Execute(New LormeVio.CProperties()))
        Assert.Equal(55D, CDec(Scalar("SELECT SUM(BuildQty) FROM AssemblyHdr WHERE ExItemId = ?", kit)))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM AuditTrial WHERE Source = 'ITM' AND ExSrcKeyVal = ?", kit)))
    End Sub

    <Fact>
    Public Sub ThePurchaseOrderCoversFourWeeksAndMailsTheWarehouseOverTheMaximum()
        ' Last year the part went into 10 a day of assemblies, 70 a week: 100 on hand is under three
        ' weeks (210), so 4 × 70 - 100 = 180 are ordered (more than the minimum of 50); with 100 on
        ' hand that is over the maximum of 200, and the warehouse is mailed.
        Dim part As Integer = Insert("INSERT INTO Item (ItemId, Descr1, MaxLvl) VALUES ('BOLT', 'Bolt', 200)", "Item", "InItemId")
        Dim supplier As Integer = Insert("INSERT INTO Supp (SuppId) VALUES ('S1')", "Supp", "InSuppId")
        Insert("INSERT INTO ItemPurcPrice (ExId, ExSuppId, MinQty, Price, ExpectedDelay) VALUES (?, ?, 50, 2, 0)", "ItemPurcPrice", "ID", part, supplier)
        Insert("INSERT INTO InventTrx (ExItemId, TrxDate, Qty) VALUES (?, ?, 100)", "InventTrx", "ID", part, Date.Today.AddDays(-3))
        Dim assembly As Integer = Insert("INSERT INTO AssemblyHdr (AssemblyStatus, AssemblyDate) VALUES (3, ?)", "AssemblyHdr", "ID", Date.Now.AddYears(-1).Date)
        Insert("INSERT INTO AssemblyDet (ExId, ExItemId, Qty) VALUES (?, ?, ?)", "AssemblyDet", "ID", assembly, part, 10 * Date.Now.DayOfYear)

        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        _erp.Application.Settings.LetSetting(RalleRix.DalbeDor.dasSMTPServer, "127.0.0.1")
        _erp.Application.Settings.LetSetting(RalleRix.DalbeDor.dasSMTPPort, CType(listener.LocalEndpoint, IPEndPoint).Port)
        _erp.Application.Settings.LetSetting(RalleRix.DalbeDor.dasSMTPSenderEmail, "mrp@example.com")
        Dim mail As String = Nothing
        Dim server As New Thread(Sub() mail = ReceiveMail(listener))
        server.Start()

        Dim action As New PurchaseOrderCreation.Action()
        action.ActionData.SupplierID = supplier.ToString()
        action.ActionData.WarehouseEmail = "warehouse@example.com"
        Assert.True(action.Execute(New LormeVio.CProperties()))
        server.Join(10000)
        listener.Stop()

        Dim purchase As Integer = CInt(Scalar("SELECT InPurcId FROM PurcHdr WHERE ExSuppId = ?", supplier))
        Assert.Equal(180D, CDec(Scalar("SELECT Qty FROM PurcDet WHERE ExPurcId = ? AND ExItemId = ?", purchase, part)))
        Assert.Equal(360D, CDec(Scalar("SELECT TotAmnt FROM PurcHdr WHERE InPurcId = ?", purchase)))
        Assert.Contains("RCPT TO:<warehouse@example.com>", mail)
        Assert.Contains("Subject:", mail)
    End Sub

    ''' <summary>A plain SMTP listener: takes one message and returns the whole conversation the client sent.</summary>
    Private Shared Function ReceiveMail(ByVal listener As TcpListener) As String
        Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream), writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
            Dim received As New System.Text.StringBuilder()
            writer.WriteLine("220 localhost")
            Dim inData As Boolean = False
            Do
                Dim line As String = reader.ReadLine()
                If line Is Nothing Then Exit Do
                received.AppendLine(line)
                If inData Then
                    If line = "." Then inData = False : writer.WriteLine("250 OK")
                ElseIf line.StartsWith("DATA") Then
                    inData = True : writer.WriteLine("354 Go on")
                ElseIf line.StartsWith("QUIT") Then
                    writer.WriteLine("221 Bye") : Exit Do
                Else
                    writer.WriteLine("250 OK")
                End If
            Loop
            Return received.ToString()
        End Using
    End Function

End Class
