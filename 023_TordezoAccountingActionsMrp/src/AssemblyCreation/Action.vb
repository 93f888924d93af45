' Plans assembly work orders for one item, as an action registered for the manufacturing edition
' and MRP objects. OnExecute turns the configured item reference into an item ID and passes it to
' CreateAssemblies. CreateAssemblies reads the item's minimum and maximum levels and asks
' GetQuantityToBuild for a shortfall. It then splits that shortfall between an in-stock assembly
' and a backorder assembly through CreateAssembly. GetQuantityToBuild weighs stock on hand,
' planned assemblies and reservations, and can raise its result with a forecast built from three
' years of invoiced quantities. One StringBuilder log is passed through these calls and stored in
' the audit entries they write.
Imports Tordezo.Core.Actions
Imports Tordezo.Core
Imports Tordezo.Accounting.Foundation

Imports EvmeVio
Imports RalleRix

Imports ValraTro

Imports AlmeVan

Imports Tordezo.Foundation
Imports LormeVio
Imports BelraRen
Imports System.Text

Namespace AssemblyCreation
''' <summary>
''' The attribute ties the action to the manufacturing edition and the MRP object type, and names
''' ActionData and ActionEditor as its settings and editor types.
''' </summary>
<Tordezo.Core.Actions.Action(RalleRix.EditionEnum.eeManufacturing, _
        DynaObjectType.dotMRP, GetType(ActionData), GetType(ActionEditor))> _
<ComClass()> _
Public Class Action
    Inherits Tordezo.Core.Actions.ActionBase

    Public Sub New()
        MyBase.New("Créer les assemblages", "Crée les assemblages prévus pour les assemblages en fonction des commandes des clients.", _
                   "Comptabilité")
        ' Starts with an empty settings object, so the typed ActionData property is not Nothing
        ' before an editor fills it.
        Me.ActionData = New ActionData()
    End Sub

    Public Property ActionData() As ActionData
        Get
            ' Typed view over the base class storage; CType throws if the base holds an object of
            ' another type.
            Return CType(MyBase.ActionData, ActionData)
        End Get
        Set(ByVal value As ActionData)
            MyBase.ActionData = value
        End Set
    End Property

    Protected Overrides Function OnExecute(ByVal Properties As CProperties) As Boolean

        ' When a designer object is present, its section is the context for expanding ItemID;
        ' otherwise the section passed directly in Properties is used.
        Dim DesignerObject As IDesignerObject = CType(Properties.GetProperty("DesignerObject", Nothing), IDesignerObject)
        Dim itemID As Integer
        Dim currentSection As ISection

        If (DesignerObject Is Nothing) Then
            currentSection = CType(Properties.GetProperty("Section", Nothing), ISection)
        Else
            currentSection = DesignerObject.Section
        End If

        ' ItemID is expanded as a dynamic string against the current section before parsing, so it
        ' can name a field value rather than a fixed number. A result that is not an integer makes
        ' the action return False without touching any data.
        If Integer.TryParse(Instances.Application.Utils.ParseDynamicString(Me.ActionData.ItemID, StringFormatEnum.sfDefault, currentSection, False, GetStringParserProperties(Properties, DesignerObject)), itemID) Then

            CreateAssemblies(itemID)
            Return True

        Else

            Return False

        End If

    End Function

    Private Sub CreateAssemblies(ByVal itemID As Int32)

        ' Static keeps one item data object per Action instance; it is fetched on the first call
        ' and reused on later runs.
        Static dataObject As CDataObject = Instances.Application.BusinessObjectsUtils.GetDataObject(Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_ITEM)
        Dim validationError As IDataValidationError = Nothing
        Dim headerSection As ISection
        Dim dataSet As IDataSet = Nothing
        Dim sbItemLog As New StringBuilder

        headerSection = dataObject.Sections.Header
        dataSet = headerSection.DataSet
        ' Read-only lookup by internal item ID; the calculation runs only when exactly one row
        ' matches, and the data set is closed in both cases.
        dataSet.OpenObject(OpenModeEnum.omReadOnly, "InItemId=?", 0, "", OpenOptionsEnum.ooDefault, itemID, False)

        'retrieve recordset
        If dataSet.Count = 1 Then

            Dim maxlevel As Decimal = CDec(dataSet.Section.Members("MaxLvl").Value.CurrentValue)
            Dim minLvlI As Decimal = CDec(dataSet.Section.Members("MinLvl").Value.CurrentValue)
            Dim minLvl As Decimal = minLvlI

            'check if an assembly should be created
            Dim itemQty2Build As Int32 = Me.GetQuantityToBuild(itemID, minLvl, maxlevel, sbItemLog)

            ' A result of zero or less skips creation and only audits the log against the item; a
            ' negative result is possible when the maximum level is below what is already
            ' available.
            If itemQty2Build > 0 Then

                'calculate quantities that can be assembled with the items in stock
                Dim qtyOnHandAssemblable As Int32 = Math.Max(0, CInt(dataSet.Section.Members("QtyOnHandAssemb").Value.CurrentValue))

                sbItemLog.AppendLine(String.Format("Qté assemblable: {0}", qtyOnHandAssemblable))

                ' Example: 30 to build with 12 assemblable from stock gives an in-stock assembly
                ' of 12 and a backorder assembly of 18. With 0 assemblable, only a backorder of 30
                ' is made. With 40 assemblable, a single in-stock assembly of 30 is made.
                If itemQty2Build > qtyOnHandAssemblable Then

                    If qtyOnHandAssemblable > 0 Then
                        Me.CreateAssembly(itemID, qtyOnHandAssemblable, AssemblyType.InStockAssembly, sbItemLog)
                    End If

                    Me.CreateAssembly(itemID, itemQty2Build - qtyOnHandAssemblable, AssemblyType.BackorderAssembly, sbItemLog)

                Else

                    Me.CreateAssembly(itemID, itemQty2Build, AssemblyType.InStockAssembly, sbItemLog)

                End If


            Else
                Dim audit = New CAudit()
                audit.InsertAuditEntry( _
                    False, _
                    "ITM", _
                    itemID, _
                    sbItemLog.ToString, _
                    0, _
                    0)
            End If


        End If
        dataSet.CloseObject()

    End Sub

    ''' <summary>
    ''' These values are only compared, to choose the header filter and the Backorder flag; they are
    ''' not written to the database.
    ''' </summary>
    Private Enum AssemblyType

        BackorderAssembly = 0
        InStockAssembly = 1

    End Enum

    ''' <summary>
    ''' Returns 0 when the shortfall test fails, because the function then ends without Return and
    ''' VB yields the Integer default.
    ''' </summary>
    Private Function GetQuantityToBuild(ByVal itemID As Integer, _
                                        ByVal minimumLevel As Decimal, _
                                        ByVal maximumLevel As Decimal, ByVal itemLog As StringBuilder) As Integer
        Dim qty2Build As Integer
        Dim inventoryHelper As CInventoryHelper = _
            Tordezo.Accounting.Foundation.Application.AppObject.Queries.GetNewInventoryHelper()

        ' Stock counted from 1900 up to now, with a negative balance clamped to 0; the reserved
        ' quantity below is not clamped.
        Dim inStockQty As Integer = Math.Max(0, CInt(inventoryHelper.GetQtyInStockRange( _
                                        itemID, 0, _
                                        Date.Now, _
                                        New Date(1900, 1, 1), Nothing, False, False, False, Nothing, _
                                        True, 0)))
        Dim plannedQty As Integer = Me.GetAssemblyExpectedQty(itemID, DateTime.Now)
        Dim reservedQty As Integer = CInt(inventoryHelper.GetReservedQty(itemID, 0, New Date(1900, 1, 1), DateTime.Now, True, 0, False))
        Dim availableQty As Integer = plannedQty + inStockQty

        itemLog.AppendLine(String.Format("Max inventaire: {0}", CInt(maximumLevel)))
        itemLog.AppendLine(String.Format("Min inventaire: {0}", CInt(minimumLevel)))
        itemLog.AppendLine(String.Format("En main: {0}", inStockQty))
        itemLog.AppendLine(String.Format("Prévu: {0}", plannedQty))
        itemLog.AppendLine(String.Format("Réservé: {0}", reservedQty))
        itemLog.AppendLine(String.Format("Disponible: {0}", availableQty))

        ' Or evaluates both tests; a build is needed when stock plus planned assemblies cannot
        ' cover reservations or falls below the minimum level.
        If availableQty < reservedQty Or availableQty < minimumLevel Then

            ' Refills up to the maximum level plus reservations. Example: max 50, reserved 8, in
            ' stock 5, planned 0 gives Max(53, 3) = 53. The second term only wins when the maximum
            ' level is negative.
            qty2Build = Math.Max(CInt(maximumLevel) + reservedQty - inStockQty - plannedQty, reservedQty - inStockQty - plannedQty)

            If Me.ActionData.AdjustQuantityWithDemandForecast Then
                'calculate assembly component demand consumption
                Dim avgDailyConsumption As Decimal = Me.GetAvgDailyAssemblyComponentConsumption(itemID, itemLog)
                itemLog.AppendLine(String.Format("Cons. quotidienne ajustée: {0}", avgDailyConsumption))

                'adjust quantity 2 build with demand forecast factor
                qty2Build = Math.Max(qty2Build, CInt(avgDailyConsumption) - inStockQty - plannedQty)
            End If

            itemLog.AppendLine(String.Format("À assembler: {0}", qty2Build))

            Return qty2Build

        End If

    End Function

    Private Function GetAvgDailyAssemblyComponentConsumption(ByVal itemID As Int32, ByVal itemLog As StringBuilder) As Decimal

        Dim minimumAssemblyDate As DateTime = DateTime.Now.AddYears(-1)
        ' Example: in year Y, minimumAssemblyDate falls in Y-1 and the query starts on January 1
        ' of Y-3. The rows then cover Y-3, Y-2, and Y-1 up to the same day one year ago.
        Dim assemblyInvoicedQtyStartDate As Date = DateSerial(Year(minimumAssemblyDate) - 2, 1, 1)
        Dim invoicedQtyDataTable As DataTable = Me.GetAssemblyInvoicedQtyDataTable(itemID, _
                                                      assemblyInvoicedQtyStartDate, minimumAssemblyDate)
        Dim currentYearConsumptionQty As Integer
        ' Despite the names, secondToLastYearConsumptionQty holds Y-3 and
        ' thirdToLastYearConsumptionQty holds Y-2.
        Dim secondToLastYearConsumptionQty As Integer = CInt(Me.GetQtyForYear(Year(assemblyInvoicedQtyStartDate), invoicedQtyDataTable))
        Dim thirdToLastYearConsumptionQty As Integer = CInt(Me.GetQtyForYear(Year(assemblyInvoicedQtyStartDate) + 1, invoicedQtyDataTable))

        ' Calculate avg daily cons quantities

        currentYearConsumptionQty = CInt(Me.GetQtyForYear(Year(minimumAssemblyDate), invoicedQtyDataTable))

        ' The Y-1 total covers January 1 up to about today's calendar day, so dividing by today's
        ' DayOfYear gives a daily rate, rounded to two decimals.
        Dim currentYearCDailyConsumptionQty As Decimal = Math.Round(CDec(currentYearConsumptionQty / DateTime.Now.DayOfYear), 2)

        itemLog.AppendLine(String.Format("Consommation {0}: {1}", Year(assemblyInvoicedQtyStartDate), secondToLastYearConsumptionQty))
        itemLog.AppendLine(String.Format("Consommation {0}: {1}", Year(assemblyInvoicedQtyStartDate) + 1, thirdToLastYearConsumptionQty))
        itemLog.AppendLine(String.Format("Cons. au {1:d}: {2}", Year(minimumAssemblyDate), minimumAssemblyDate, currentYearConsumptionQty))
        itemLog.AppendLine(String.Format("Cons. quot au {1:d}: {2}", Year(minimumAssemblyDate), minimumAssemblyDate, currentYearCDailyConsumptionQty))

        ' Scales the daily rate by the Y-2 over Y-3 trend. Example: Y-3 = 100, Y-2 = 120, and 146
        ' for Y-1 on day 73 give 2.00 × 1.2 = 2.4. Without Y-3 history, the unscaled rate is
        ' returned.
        If secondToLastYearConsumptionQty > 0 Then
            Return currentYearCDailyConsumptionQty * (thirdToLastYearConsumptionQty / secondToLastYearConsumptionQty)
        Else
            Return currentYearCDailyConsumptionQty
        End If

    End Function

    Private Function GetAssemblyInvoicedQtyDataTable(ByVal itemID As Integer, _
                                     ByVal startDate As DateTime, ByVal endDate As DateTime) As DataTable
        Dim invoicedQtytotalsByYearSQL As String = _
        "SELECT YEAR(InvoiDate) As TrxYear, SUM(InvoiDet.Qty) As Qty " & _
        "FROM InvoiHdr INNER JOIN InvoiDet ON InvoiHdr.InInvoiId=InvoiDet.ExInvoiId " & _
        "WHERE InvoiType=@1 AND ExItemId=@2 AND InvoiDate BETWEEN @3 AND @4 " & _
        "GROUP BY YEAR(InvoiDate)"

        ' The @1 to @4 placeholders are bound positionally to invoice type 1, the item, the start
        ' and the end. Years without invoices produce no row.
        Dim invoicedQtyDataTable As DataTable = Instances.Application.Database.GetDataTable(invoicedQtytotalsByYearSQL, Nothing, Nothing, 1, itemID, (startDate), (endDate))

        Return invoicedQtyDataTable

    End Function

    Private Function GetQtyForYear(ByVal year As Integer, ByVal dataTable As DataTable) As Decimal

        ' Uses the first row whose year matches; when none matches, the function ends without
        ' Return and yields 0.
        For Each dataRow As DataRow In dataTable.Rows
            If CInt(dataRow("TrxYear")) = year Then
                Return CDec(dataRow("Qty"))
            End If
        Next

    End Function


    Private Function GetAssemblyExpectedQty(ByVal itemID As Int32, ByVal endDate As Date) As Int32

        ' Assemblies dated up to endDate with status 1 or 2 count as planned quantity.
        Dim sql As String = _
            "SELECT SUM(BuildQty) As Qty" & _
                " FROM AssemblyHdr" & _
                " WHERE ExItemId=@1 AND AssemblyDate <=@2 AND (AssemblyStatus=@3 OR AssemblyStatus=@4)"

        Dim dataTable As DataTable = Instances.Application.Database.GetDataTable(sql, Nothing, Nothing, itemID, endDate, 1, 2)

        If dataTable.Rows.Count > 0 Then

            ' SUM yields NULL when no assembly matches, which is mapped to 0.
            If IsDBNull(dataTable.Rows(0)("Qty")) Then
                Return 0
            Else
                Return CInt(dataTable.Rows(0)("Qty"))
            End If

        End If

    End Function

    Private Sub CreateAssembly(ByVal itemID As Integer, ByVal quantity As Integer, ByVal typeOfAssembly As AssemblyType, ByVal itemLog As StringBuilder)

        ' Static keeps one assembly header object per Action instance, reused across calls.
        Static assemblyHeader As CDataObject = Instances.Application.BusinessObjectsUtils.GetDataObject(Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_ITEM_ASSEMBLY_HEADER)
        Dim validationError As IDataValidationError
        Dim headerSection As ISection
        Dim dataSet As IDataSet = Nothing
        Dim detailDataSet As IDataSet = Nothing
        Dim totalCost As Decimal
        Dim sql As String

        headerSection = assemblyHeader.Sections.Header
        dataSet = headerSection.DataSet
        detailDataSet = assemblyHeader.Sections("AssemblyDet").DataSet

        'build sql expression based on assembly type
        If typeOfAssembly = AssemblyType.BackorderAssembly Then
            sql = "ExItemId=? AND AssemblyStatus=? AND (BackOrder<>0 AND BackOrder IS NOT NULL)"
        Else
            sql = "ExItemId=? AND AssemblyStatus=? AND (BackOrder=0 OR BackOrder IS NULL)"
        End If
        'open header
        dataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault, sql, 0, "", OpenOptionsEnum.ooDefault, New Object() {itemID, 1}, False)

        'get accounting sum up values
        If dataSet.EOF Then

            totalCost = 0

            dataSet.Add()

            With dataSet.Section.Members

                .Item("AssemblyStatus").Value.CurrentValue = 1
                .Item("ExItemId").Value.CurrentValue = itemID
                .Item("BuildQty").Value.CurrentValue = quantity
                If typeOfAssembly = AssemblyType.BackorderAssembly Then
                    .Item("Backorder").Value.CurrentValue = True
                End If

            End With

        Else

            ' The cost before the change is kept so the audit can record both values.
            totalCost = CDec(dataSet.Section.Members("TotalCost").Value.CurrentValue)
            dataSet.Section.Members("BuildQty").Value.CurrentValue = _
                CInt(dataSet.Section.Members("BuildQty").Value.CurrentValue) + quantity

        End If
        validationError = Nothing
        ' A failed save throws with the validation message, so the audit entry is not written and
        ' later calls in CreateAssemblies do not run.
        If (Not dataSet.Save(0, validationError)) Then
            Throw New Exception(validationError.GetMessage(""))
        End If

        Dim audit As CAudit = New CAudit
        ' Links the shared log to the assembly's ID and records the total cost before and after
        ' the save.
        audit.InsertAuditEntry(False, "ASB", CInt(dataSet.Section.Members("ID").Value.CurrentValue), itemLog.ToString(), totalCost, CDec(dataSet.Section.Members("TotalCost").Value.CurrentValue))

        dataSet.CloseObject()

    End Sub

End Class

Public Class ActionData

    ''' <summary>
    ''' Holds a dynamic string rather than a number; OnExecute expands it before parsing.
    ''' </summary>
    Public Property ItemID As String

    ''' <summary>
    ''' When True, GetQuantityToBuild may raise its result using the invoiced-quantity trend.
    ''' </summary>
    Public Property AdjustQuantityWithDemandForecast As Boolean

End Class

End Namespace
