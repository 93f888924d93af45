' Creates at most one purchase order per execution for a single supplier, sized from each item's
' projected stock and past consumption. OnExecute resolves a section, parses the supplier ID from
' a dynamic string and passes it to ProcessSupplier. ProcessSupplier walks the supplier's items
' and asks GetQuantityToOrder for an amount. That function projects availability at the expected
' delivery date and weighs it against a trend-adjusted weekly consumption taken from three years
' of assembly and kit-invoice history. It may email the warehouse when an order would exceed the
' item's maximum. The header is created only when a first item needs ordering, and each completed
' run writes an audit entry holding the per-item log.
Imports Tordezo.Core
Imports Tordezo.Core.Actions
Imports Tordezo.Foundation
Imports BelraRen
Imports EvmeVio
Imports LormeVio
Imports RalleRix
Imports ValraTro
Imports System.Text
Imports AlmeVan

Namespace PurchaseOrderCreation
''' <summary>
''' The attribute ties this action to its ActionData and ActionEditor types so the framework can
''' create and edit it.
''' </summary>
<ComClass()> _
<Tordezo.Core.Actions.ActionAttribute(RalleRix.EditionEnum.eeAccounting, EvmeVio.DynaObjectType.dotMRP, GetType(ActionData), GetType(ActionEditor))> _
Public Class Action
    Inherits ActionBase
    Public Sub New()
        ' Name, description and category are shown in French, and ActionData is created here so
        ' the shadowed property has a value before any editor loads it.
        MyBase.New("Créer les commandes d'achats", "Crée les commandes d'achats pour les fournisseurs en fonction de la configuration des items.", "Comptabilité")

        ActionData = New ActionData
    End Sub

    ''' <summary>
    ''' Shadows the base property to expose the typed data, and the getter casts whatever the base
    ''' currently holds.
    ''' </summary>
    Public Shadows Property ActionData() As ActionData
        Get
            Return CType(MyBase.ActionData, ActionData)
        End Get
        Set(ByVal value As ActionData)
            MyBase.ActionData = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False without touching any data when the expanded supplier ID is not an integer;
    ''' otherwise it processes that supplier and returns True.
    ''' </summary>
    Protected Overrides Function OnExecute(ByVal Properties As LormeVio.CProperties) As Boolean
        ' A designer object, when present, supplies the section; otherwise the section comes from
        ' the "Section" property, and both feed the dynamic-string parser.
        Dim designerObject As IDesignerObject = CType(Properties.GetProperty("DesignerObject"), IDesignerObject)
        Dim section As EvmeVio.ISection
        If designerObject Is Nothing Then
            section = CType(Properties.GetProperty("Section"), EvmeVio.ISection)
        Else
            section = designerObject.Section
        End If

        Dim supplierID As Integer
        ' SupplierID may contain dynamic expressions, so it is expanded against the section before
        ' Integer.TryParse.
        If Integer.TryParse(Tordezo.Foundation.Instances.Application.Utils.ParseDynamicString(ActionData.SupplierID, RalleRix.StringFormatEnum.sfDefault, section, False, GetStringParserProperties(Properties, designerObject)), supplierID) Then
            ProcessSupplier(supplierID)
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Each item sold by the supplier is evaluated, items with a positive quantity become detail
    ''' lines of one shared order, and every item's log is gathered for the audit entry.
    ''' </summary>
    Private Sub ProcessSupplier(ByVal supplierID As Integer)
        Dim headerDataObject As RalleRix.CDataObject = Nothing
        Dim purchaseHeader As IDataSet = Nothing
        Dim purchaseDetails As EvmeVio.IDataSet = Nothing

        Dim description As StringBuilder = New StringBuilder

        ' Only items with a purchase price row for this supplier are considered, and that row also
        ' supplies the unit price and the configured delay.
        Dim rows As DataTable = Instances.Application.Database.GetDataTable("SELECT InItemId, ItemId, Descr1, MaxLvl, MinQty, Price, ExpectedDelay FROM Item INNER JOIN ItemPurcPrice ON Item.InItemId = ItemPurcPrice.ExId WHERE ExSuppId=@1", Nothing, Nothing, supplierID)
        For Each row As DataRow In rows.Rows
            Dim delay As Integer
            Dim maximumLevel As Decimal
            Dim minimumOrderQuantity As Decimal

            Dim itemDescription As String = String.Format("{0} - {1}", row("ItemId"), row("Descr1"))
            Dim itemLog As StringBuilder = New StringBuilder
            itemLog.AppendLine(itemDescription)

            ' A null maximum becomes 0, which disables the over-maximum check. A null minimum
            ' becomes 0, so the computed requirement decides. A null delay counts as zero days
            ' unless the supplier average is positive.
            If IsDBNull(row("MaxLvl")) Then maximumLevel = 0 Else maximumLevel = CType(row("MaxLvl"), Decimal)
            If IsDBNull(row("MinQty")) Then minimumOrderQuantity = 0 Else minimumOrderQuantity = CType(row("MinQty"), Decimal)
            If IsDBNull(row("ExpectedDelay")) Then delay = 0 Else delay = CType(row("ExpectedDelay"), Integer)

            Dim quantity As Integer = GetQuantityToOrder(itemDescription, CType(row("InItemId"), Integer), supplierID, minimumOrderQuantity, maximumLevel, delay, itemLog)
            If quantity > 0 Then
                ' The header is created lazily on the first item that needs ordering, so a
                ' supplier with nothing to order gets no purchase order.
                If headerDataObject Is Nothing Then
                    headerDataObject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_PURCHASE_HEADER)

                    purchaseHeader = headerDataObject.Sections.Header.DataSet
                    purchaseDetails = headerDataObject.Sections("PurcDet").DataSet

                    purchaseHeader.OpenObject()
                    purchaseHeader.Add()

                    With purchaseHeader.Section.Members
                        .Item("PurcType").Value.CurrentValue = 1
                        .Item("POrderStatus").Value.CurrentValue = 2
                        .Item("ExSuppId").Value.CurrentValue = supplierID
                    End With
                End If

                ' Each detail line is saved as soon as it is filled, and the unit price stays
                ' unset when the price column is null.
                purchaseDetails.Add()
                With purchaseDetails.Section.Members
                    .Item("ExItemId").Value.CurrentValue = CType(row("InItemId"), Integer)
                    .Item("Qty").Value.CurrentValue = quantity
                    If Not IsDBNull(row("Price")) Then
                        .Item("UnitPrice").Value.CurrentValue = CType(row("Price"), Decimal)
                    End If
                End With

                purchaseDetails.Save()
            End If

            ' Every item's log is kept, ordered or not, followed by a separator line.
            description.Append(itemLog.ToString())
            description.AppendLine("____________________")
        Next row

        ' The header is saved only after all lines are added. A failed save throws with the
        ' validation message when one is given, so no audit entry is written in that case.
        If Not purchaseHeader Is Nothing Then
            Dim validationError As EvmeVio.IDataValidationError = Nothing
            If Not purchaseHeader.Save(, validationError) Then
                If validationError Is Nothing Then
                    Throw New Exception("Unknown error saving purchase header.")
                Else
                    Throw New Exception(validationError.GetMessage())
                End If
            End If

            Dim audit As CAudit
            audit = New CAudit()
            ' The audit entry for an order is keyed by the purchase ID and carries the order
            ' total, both read after saving.
            audit.InsertAuditEntry(False, "PUR", _
                CType(purchaseHeader.Section.Members.Item("InPurcId").Value.CurrentValue, Integer), _
                description.ToString(), 0, CType(purchaseHeader.Section.Members.Item("TotAmnt").Value.CurrentValue, Decimal))

            purchaseHeader.CloseObject()
        Else
            ' When no order was created, the audit entry is recorded against the supplier ID with
            ' a zero amount.
            Dim audit As CAudit = New CAudit()
            audit.InsertAuditEntry(False, "SUP", supplierID, description.ToString(), 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns the quantity to order, or 0. Example: weekly consumption 10 and available 25 is
    ''' below 30, so required = ceil(40) - 25 = 15. With a minimum of 20 the result is 20. If the
    ''' maximum is 40, then 20 + 25 = 45 exceeds it and the warehouse is emailed, yet 20 is still
    ''' returned.
    ''' </summary>
    Private Function GetQuantityToOrder(ByVal itemDescription As String, _
                                        ByVal itemID As Integer, _
                                        ByVal supplierId As Integer, _
                                        ByVal minimumOrderQuantity As Decimal, _
                                        ByVal maximumLevel As Decimal, _
                                        ByVal expectedDelay As Integer, _
                                        ByVal itemLog As StringBuilder) As Integer

        Dim inventoryHelper As CInventoryHelper = Tordezo.Accounting.Foundation.Application.AppObject.Queries.GetNewInventoryHelper()

        ' A positive average supplier delay takes precedence over the item's configured delay when
        ' the arrival date is computed.
        Dim daysDelay As Integer = inventoryHelper.GetAvgSupplierDelay(itemID, supplierId)
        Dim expectedDate As DateTime = GetExpectedDate(expectedDelay, daysDelay)

        Dim inStock As Integer = System.Convert.ToInt32(inventoryHelper.GetQtyInStockRange(itemID, 0, expectedDate))
        Dim toReceive As Integer = System.Convert.ToInt32(inventoryHelper.GetQtyToReceive(itemID, , , expectedDate))
        Dim reserved As Integer = System.Convert.ToInt32(inventoryHelper.GetReservedQty(itemID, , , expectedDate))
        ' Each of the three inventory queries is bounded by the expected date, so availability is
        ' projected to the moment the order would arrive.
        Dim available As Integer = inStock + toReceive - reserved

        itemLog.AppendLine(String.Format("Max inventaire: {0}", System.Convert.ToInt32(maximumLevel)))
        itemLog.AppendLine(String.Format("Min commande: {0}", minimumOrderQuantity))
        itemLog.AppendLine(String.Format("Délai moyen: {0}j", daysDelay))
        itemLog.AppendLine(String.Format("Délai prévu: {0}j.", expectedDelay))
        itemLog.AppendLine(String.Format("Date prévu: {0:d}", expectedDate))
        itemLog.AppendLine(String.Format("En main: {0}", inStock))
        itemLog.AppendLine(String.Format("À recevoir: {0}", toReceive))
        itemLog.AppendLine(String.Format("Réservé: {0}", reserved))
        itemLog.AppendLine(String.Format("Disponible: {0}", available))

        Dim averageConsumption As Decimal = GetAvgWeeklyAssemblyComponentConsumption(itemID, expectedDate, itemLog)
        itemLog.AppendLine(String.Format("Cons. hebdo ajustée: {0}", averageConsumption))

        ' Ordering starts when availability covers less than three weeks of consumption and then
        ' aims to cover four weeks.
        If available < 3 * averageConsumption Then
            Dim required As Decimal = System.Convert.ToInt32(Math.Ceiling(4 * averageConsumption) - available)
            Dim quantity As Integer = CInt(Math.Ceiling(Math.Max(minimumOrderQuantity, required)))

            itemLog.AppendLine(String.Format("Requis: {0}", required))
            itemLog.AppendLine(String.Format("À commander: {0}", quantity))
            ' A maximum of 0 means no limit, and exceeding a positive maximum only sends an alert
            ' without reducing the quantity.
            If (quantity + available > maximumLevel) And (maximumLevel > 0) Then
                itemLog.AppendLine("Qté à commander > Max")
                SendEmailToWarehouse(itemDescription, itemLog)
            End If

            Return quantity
        Else
            itemLog.AppendLine(String.Format("Requis: 0"))
            itemLog.AppendLine(String.Format("À comm: 0"))
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Server, port and sender come from application settings, and the recipient comes from
    ''' ActionData. Nothing here catches errors, so a send failure propagates out of the action.
    ''' </summary>
    Private Sub SendEmailToWarehouse(ByVal itemDescription As String, ByVal itemLog As StringBuilder)
        Dim smtp As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient(CStr(Instances.Application.Settings.GetSetting(DalbeDor.dasSMTPServer)), CInt(Instances.Application.Settings.GetSetting(DalbeDor.dasSMTPPort)))

        Dim email As System.Net.Mail.MailMessage = New System.Net.Mail.MailMessage
        With email
            .From = New System.Net.Mail.MailAddress(CStr(Tordezo.Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasSMTPSenderEmail)))
            .To.Add(ActionData.WarehouseEmail)
            .Subject = String.Format("La quantité à commander de l'item {0} excède le maximum de l'entrepôt.", itemDescription)
            .Body = itemLog.ToString()
        End With

        smtp.Send(email)
    End Sub

    ''' <summary>
    ''' Example: an average delay of 0 with a configured delay of 14 gives now plus 14 days, while
    ''' an average of 20 gives now plus 20 whatever the configured delay is.
    ''' </summary>
    Private Function GetExpectedDate(ByVal expectedDelay As Integer, ByVal actualDelay As Integer) As DateTime
        Dim expectedDate As DateTime
        If actualDelay > 0 Then
            expectedDate = DateAdd(DateInterval.Day, actualDelay, Date.Now)
        Else
            expectedDate = DateAdd(DateInterval.Day, expectedDelay, Date.Now)
        End If
        Return expectedDate
    End Function

    ''' <summary>
    ''' For an expected date in year Y, the window runs from 1 January of Y-3 to the same day in
    ''' Y-1, and each year takes the larger of assembled and kit-invoiced quantities. Last year's
    ''' figure becomes a weekly rate: 140 over day-of-year 70 gives 14. That rate is scaled by the
    ''' Y-3 to Y-2 growth capped at 1.1, so 120 against 100 gives 1.2, capped at 1.1, for a result
    ''' of 15.4.
    ''' </summary>
    Private Function GetAvgWeeklyAssemblyComponentConsumption(ByVal itemID As Integer, ByVal calculationDate As DateTime, ByVal itemLog As StringBuilder) As Decimal
        Dim dateLastYear As DateTime = calculationDate.AddYears(-1)
        Dim startDateLast3Years As DateTime = DateSerial(Year(dateLastYear) - 2, 1, 1)

        Dim assemblyQty As DataTable = GetAssemblyComponentAssembledQtyDataTable(itemID, startDateLast3Years, dateLastYear)
        Dim invoiceQty As DataTable = GetAssemblyComponentInvoicedQtyDataTable(itemID, startDateLast3Years, dateLastYear)

        Dim qty2Yrs As Integer = CInt(Math.Max(GetQtyForYear(Year(startDateLast3Years), assemblyQty), GetQtyForYear(Year(startDateLast3Years), invoiceQty)))
        Dim qty1Yrs As Integer = CInt(Math.Max(GetQtyForYear(Year(startDateLast3Years) + 1, assemblyQty), GetQtyForYear(Year(startDateLast3Years) + 1, invoiceQty)))
        Dim qtyLastYr As Integer = CInt(Math.Max(GetQtyForYear(Year(dateLastYear), assemblyQty), GetQtyForYear(Year(dateLastYear), invoiceQty)))
        Dim qtyLastYrToDate As Decimal = Math.Round(CDec(((CDbl(qtyLastYr) / CDbl(calculationDate.DayOfYear)) * 7)), 2)

        itemLog.AppendLine(String.Format("Consommation {0}: {1}", Year(startDateLast3Years), qty2Yrs))
        itemLog.AppendLine(String.Format("Consommation {0}: {1}", Year(startDateLast3Years) + 1, qty1Yrs))
        itemLog.AppendLine(String.Format("Cons. au {1:d}: {2}", Year(dateLastYear), dateLastYear, qtyLastYr))
        itemLog.AppendLine(String.Format("Cons. hebdo au {1:d}: {2}", Year(dateLastYear), dateLastYear, qtyLastYrToDate))

        ' With no consumption in the oldest year the growth ratio cannot be formed, so the
        ' unadjusted weekly rate is returned.
        If qty2Yrs > 0 Then
            Dim change As Double = Math.Min(qty1Yrs / qty2Yrs, 1.1)
            Return CDec(CDbl(qtyLastYrToDate) * change)
        Else
            Return qtyLastYrToDate
        End If
    End Function

    ''' <summary>
    ''' Sums per year the item's quantity consumed as an assembly component, limited to assemblies
    ''' with a single status value.
    ''' </summary>
    Private Function GetAssemblyComponentAssembledQtyDataTable(ByVal itemID As Integer, ByVal startDate As DateTime, ByVal endDate As DateTime) As DataTable
        Dim sql As String = "SELECT YEAR(AssemblyDate) As TrxYear, SUM(AssemblyDet.Qty) As Qty FROM AssemblyHdr INNER JOIN AssemblyDet ON AssemblyHdr.ID = AssemblyDet.ExId " & _
                            "WHERE AssemblyStatus=@1 AND AssemblyDet.ExItemId=@2 AND AssemblyDate BETWEEN @3 AND @4 " & _
                            "GROUP BY YEAR(AssemblyDate)"

        Return Instances.Application.Database.GetDataTable(sql, Nothing, Nothing, 3, itemID, startDate, endDate)
    End Function

    ''' <summary>
    ''' Sums per year the invoiced kit quantities multiplied by this item's quantity per kit,
    ''' counting components consumed through assembly kit sales.
    ''' </summary>
    Private Function GetAssemblyComponentInvoicedQtyDataTable(ByVal itemID As Integer, ByVal startDate As DateTime, ByVal endDate As DateTime) As DataTable
        Dim sql As String = "SELECT YEAR(InvoiDate) As TrxYear, SUM(InvoiDet.Qty*ItemKitDet.Qty) As Qty FROM ((InvoiHdr INNER JOIN InvoiDet ON InvoiHdr.InInvoiId=InvoiDet.ExInvoiId) INNER JOIN Item ON InvoiDet.ExItemId=Item.InItemId) INNER JOIN ItemKitDet ON Item.InItemId=ItemKitDet.ExItemKitId " & _
                            "WHERE InvoiType=@1 AND IsAssembly<>0 AND ItemKitDet.ExItemId=@2 AND InvoiDate BETWEEN @3 AND @4 " & _
                            "GROUP BY YEAR(InvoiDate)"
        Return Instances.Application.Database.GetDataTable(sql, Nothing, Nothing, 1, itemID, startDate, endDate)
    End Function

    ''' <summary>
    ''' Returns the Qty of the row matching the year, or 0 (Nothing for Decimal) when no row
    ''' matches.
    ''' </summary>
    Private Function GetQtyForYear(ByVal year As Integer, ByVal dataTable As DataTable) As Decimal
        For Each row As DataRow In dataTable.Rows
            If CType(row("TrxYear"), Integer) = year Then
                Return CType(row("Qty"), Decimal)
            End If
        Next row

        Return Nothing
    End Function
End Class
End Namespace
