// Framework stand-in: the accounting core's inventory helper (AlmeVan.CInventoryHelper), answered from
// the company database: stock is the sum of the item's inventory transactions (InventTrx), reserved
// quantities are the lines of open sales orders, quantities to receive the lines of open purchase
// orders, and a supplier's delay the average number of days its received orders took. Dates at or
// before 1900-01-01 (the interface's "no date") set no bound.
using System;
using System.Data;

namespace Tordezo.Stubs.Framework
{
    public class CInventoryHelperClass : AlmeVan.CInventoryHelper
    {
        static readonly DateTime NoDate = new DateTime(1900, 1, 1);

        static CConnectionClass Connection
        {
            get { return (CConnectionClass)new RalleRix.CAppObjectClass().Application.Database.Connection; }
        }

        /// <summary>The sum of the query with the optional warehouse and date bounds on its columns.</summary>
        static decimal Sum(string sql, int warehouseId, string warehouseColumn, DateTime from, DateTime to, string dateColumn, params object[] values)
        {
            var parameters = new System.Collections.Generic.List<object>(values);
            if (warehouseId != 0 && warehouseColumn != null) { sql += " AND " + warehouseColumn + " = ?"; parameters.Add(warehouseId); }
            if (from > NoDate && dateColumn != null) { sql += " AND " + dateColumn + " >= ?"; parameters.Add(from); }
            if (to > NoDate && dateColumn != null) { sql += " AND " + dateColumn + " <= ?"; parameters.Add(to); }
            object sum = Connection.Scalar(sql, parameters.ToArray());
            return sum == null || sum is DBNull ? 0 : Convert.ToDecimal(sum);
        }

        /// <summary>The item's stock: its inventory transactions dated from StartDate to EndDate.</summary>
        public decimal GetQtyInStockRange(int InItemId, int ExWarehouseId, DateTime EndDate, DateTime StartDate, string ProjectIds, bool UseItemKitValue, bool IsKit, bool IncludeReplacements, ref string AdditionalCriterias, bool UseInventoryAtSessionDate = true, int MatrixAssociationId = 0)
        {
            return Sum("SELECT SUM(Qty) FROM InventTrx WHERE ExItemId = ?", ExWarehouseId, "ExWarehouseId", StartDate, EndDate, "TrxDate", InItemId);
        }

        /// <summary>The item's quantity on the open sales orders dated from DateFrom to DateTo.</summary>
        public decimal GetReservedQty(int InItemId, int InWarehouseId, DateTime DateFrom, DateTime DateTo, bool UseInventoryAtSessionDate = true, int MatrixAssociationId = 0, bool UseReservedQtyOnOrder = false)
        {
            return Sum("SELECT SUM(InvoiDet.Qty) FROM InvoiHdr INNER JOIN InvoiDet ON InvoiHdr.InInvoiId = InvoiDet.ExInvoiId WHERE InvoiType = ? AND InvoiDet.ExItemId = ?",
                0, null, DateFrom, DateTo, "InvoiDate", (int)SyraLia.InvoiceTypeEnum.itOrder, InItemId);
        }

        /// <summary>The item's quantity on the open purchase orders (type 1, status 2) dated from DateFrom to DateTo.</summary>
        public decimal GetQtyToReceive(int InItemId, int InWarehouseId, DateTime DateFrom, DateTime DateTo, int InSuppID = 0, bool UseInventoryAtSessionDate = true, int MatrixAssociationId = 0)
        {
            string sql = "SELECT SUM(PurcDet.Qty) FROM PurcHdr INNER JOIN PurcDet ON PurcHdr.InPurcId = PurcDet.ExPurcId WHERE PurcType = 1 AND POrderStatus = 2 AND PurcDet.ExItemId = ?";
            if (InSuppID != 0)
                return Sum(sql + " AND ExSuppId = ?", 0, null, DateFrom, DateTo, "PurcDate", InItemId, InSuppID);
            return Sum(sql, 0, null, DateFrom, DateTo, "PurcDate", InItemId);
        }

        /// <summary>The average number of days from order to receipt of the supplier's received orders of the item; 0 when none.</summary>
        public int GetAvgSupplierDelay(int InItemId, int InSuppID)
        {
            DataTable orders = Connection.Fill("SELECT PurcDate, RecvDate FROM PurcHdr WHERE ExSuppId = ? AND PurcDate IS NOT NULL AND RecvDate IS NOT NULL AND InPurcId IN (SELECT ExPurcId FROM PurcDet WHERE ExItemId = ?)", -1, new object[] { InSuppID, InItemId });
            double days = 0;
            foreach (DataRow order in orders.Rows)
                days += (Convert.ToDateTime(order["RecvDate"]) - Convert.ToDateTime(order["PurcDate"])).TotalDays;
            return orders.Rows.Count == 0 ? 0 : (int)Math.Round(days / orders.Rows.Count);
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Object global::AlmeVan.CInventoryHelper.GetInventValue(global::System.Int32 InItemId, global::System.Boolean UseInventoryAtSessionDate) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetAvgCostRange(global::System.Int32 InItemId, global::System.DateTime EndDate, global::System.String QueryLimitSource, global::System.Int32 QueryLimitExSrcKeyVal, global::System.Boolean UseInventoryAtSessionDate, global::System.Int32 ExWarehouseId) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.ItemIsKit(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CRecordset global::AlmeVan.CInventoryHelper.GetKitComponents(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetLastCost(global::System.Int32 InItemId, global::System.DateTime EndDate, ref global::System.String Source, ref global::System.Int32 ExSrcKeyVal, ref global::System.Int32 ExCurrencyId, global::System.String ProjectIds, global::System.Boolean LastPurcPriceOnly, global::System.String QueryLimitSource, global::System.Int32 QueryLimitExSrcKeyVal, global::System.Boolean UseInventoryAtSessionDate, global::System.Int32 ExWarehouseId) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetUnit(global::System.Int32 InItemId, global::System.Decimal SaleFactor) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetStockUnit(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetSaleUnit(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::AlmeVan.CInventoryHelper.GetEtaToReceive(global::System.Int32 InItemId, global::System.Int32 InWarehouseId, ref global::System.Int32 ExPurcId, global::System.Int32 ExMatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetItemQtyToReceive(global::System.Int32 InItemId, global::System.Int32 ExWarehouseId, global::System.DateTime DateFrom, global::System.DateTime DateTo, global::System.Int32 InSuppID, global::System.Boolean UseInventoryAtSessionDate, global::System.Int32 MatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetItemQtyAvailableOnHand(global::System.Int32 InItemId, global::System.Int32 InWarehouseId, global::System.Decimal QtyRequested, global::SyraLia.InvoiceTypeEnum InvoiType, global::System.Boolean blnCountItemToReceiveHasAvailable, global::System.Int32 MatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetMissingQtyOnHand(global::System.Int32 InItemId, global::System.Decimal QtyRequested, global::System.Int32 InWarehouseId, global::System.Decimal SaleFactor, global::System.Decimal PurchaseFactor, global::SyraLia.InvoiceTypeEnum InvoiType, global::System.Int32 MatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetOrdersLinkedToPOMissingQty(global::System.Int32 ExPurcDetId, global::System.Int32 ExcludedExInvoiDetId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.CalculateQtyToReceiveOnCurrentRcsPosition(ref global::SysaFen.CRecordset rcsQtyToReceive, global::System.DateTime DateFrom, global::System.DateTime DateTo) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetQtyToReceiveNotCompleted(global::System.Int32 InItemId, global::System.Int32 InWarehouseId, global::System.Int32 InMatrixAssId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetReservedQtyByConfiguration(global::System.Int32 InItemId, global::System.Int32 InWarehouseId, global::System.Int32 MatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetQtyReceivedForPO(global::System.Int32 InDetLineId, global::System.Boolean IncludeExpected, global::System.DateTime DateFrom, global::System.DateTime DateTo, global::System.Boolean UseFacPurc) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetLinkedInvoiceDetailSummaryForPO(global::System.Int32 PurcDetId, global::System.Object ExcludedInvoiceDetId, ref global::System.Int32 InvoiDetCount) { throw new global::System.NotImplementedException(); }
        void global::AlmeVan.CInventoryHelper.LinkInvoiceDetToPODet(global::System.Int32 InInvoiDetId, global::System.Int32 ExPurcDetId) { throw new global::System.NotImplementedException(); }
        global::SyraLia.POStatusEnum global::AlmeVan.CInventoryHelper.GetPOStatus(global::System.Int32 InPurcId) { throw new global::System.NotImplementedException(); }
        void global::AlmeVan.CInventoryHelper.SetPOStatus(global::System.Int32 InPurcId, global::SyraLia.POStatusEnum POStatus) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetQtyReceivedExpectedForPO(global::System.Int32 InDetLineId, global::System.DateTime DateFrom, global::System.DateTime DateTo, global::System.Boolean UseFacPurc) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetQtyInvoicedForReception(global::System.Int32 ReceptionPurcDetId, global::System.Int32 InvoicePurcId, global::System.Boolean IgnoreInvoiceCreatedAfter) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetItemQtyOrderedForPO(global::System.Int32 ExPurcDetId) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::AlmeVan.CInventoryHelper.GetInvoiceItemDeliveryDueDate(global::System.Int32 InInvoiDetId, ref global::System.Decimal QtyReceived) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::AlmeVan.CInventoryHelper.GetInvoiceItemLinkedPoInfo(global::System.Int32 InInvoiDetId, ref global::System.String PurcId, ref global::System.Decimal QtyReceived, ref global::System.DateTime DueDate) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetUnitsSold(global::System.Int32 InItemId, global::System.DateTime DateFrom, global::System.DateTime DateTo, global::System.String AdditionalCriterias, global::System.Int32 ExMatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetUnitsAssembled(global::System.Int32 InItemId, global::System.DateTime DateFrom, global::System.DateTime DateTo, global::System.String AdditionalCriterias, global::System.Int32 ExMatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetSales(global::System.Int32 InItemId, global::System.DateTime DateFrom, global::System.DateTime DateTo, global::System.String AdditionalCriterias, global::System.Int32 ExMatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetTotalUnitsSoldRange(global::System.Int32 InItemId, global::System.Int32 InWarehouseId, global::System.DateTime StartDate, global::System.DateTime EndDate, global::System.Int32 ExMatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetTotalSupplierPurcQty(global::System.Int32 InItemId, global::System.Int32 InSuppID) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetAvgMonthlyUsage(global::System.Int32 InItemId, global::System.DateTime SessionDate, global::System.Int32 InWarehouseId, global::System.DateTime StartDate, global::System.DateTime EndDate, global::System.Boolean IncludeAssembly) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetAssemblyComponentsCost(global::System.Int32 InItemId, global::System.Int32 CostCalculMeth, global::System.DateTime EndDate) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.CalculateAverageCost(global::System.Decimal RunningAvgCost, global::System.Decimal RunningQty, global::System.Decimal CurrentQty, global::System.Decimal CurrentCost) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.CalculateAndFormatQtyOnHand(global::System.Decimal QtyOnHand, global::System.Decimal SaleFactor) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.CalculateAndFormatQtyReserved(global::System.Decimal QtyReserved, global::System.Decimal SaleFactor) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.CalculateAndFormatQtyAvailable(global::System.Decimal QtyOnHand, global::System.Decimal QtyReserved, global::System.Decimal SaleFactor) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.FormatQtyToReceive(global::System.Decimal QtyToReceive) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetItemBarCodeValue(global::System.Int32 InItemId, global::System.Int32 MatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.Object global::AlmeVan.CInventoryHelper.GetPurchAccount(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::AlmeVan.CInventoryHelper.GetDiscAccount(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetItemId(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetItemPrice(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.ItemInTransactions(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::AlmeVan.CInventoryHelper.ItemInTransactionsCount(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetUnisConsumed(global::System.Int32 InItemId, global::System.DateTime DateFrom, global::System.DateTime DateTo, global::System.String AdditionalCriterias, global::System.Int32 ExMatrixAssociationId) { throw new global::System.NotImplementedException(); }
        void global::AlmeVan.CInventoryHelper.InvenDetAdjustCost(global::System.Int32 TrxType, global::System.String ExSrcKeyVal, global::System.Int32 ExDetId, global::System.Decimal Qty, global::System.Boolean Invoiced, ref global::System.Boolean AdjustAvgCost, ref global::System.Boolean AdjustLastCost) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.InvenDetAdjustAvgCost(global::System.Int32 TrxType, global::System.String ExSrcKeyVal, global::System.Int32 ExDetId, global::System.Decimal Qty, global::System.Boolean Invoiced) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.InvenDetAdjustLastCost(global::SyraLia.TransactionTypeEnum TrxType, global::System.Int32 ExSrcKeyVal, global::System.Int32 ExDetId, global::System.Decimal Qty, global::System.Boolean Invoiced) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.IsReceptionAdjustment2(global::System.Int32 ExSrcKeyVal, global::System.Int32 ExDetId) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.IsReceptionAdjustment(global::System.Int32 ExSrcKeyVal, global::System.Int32 ExDetId, ref global::System.Int32 ExRecId) { throw new global::System.NotImplementedException(); }
        global::System.Object global::AlmeVan.CInventoryHelper.GetPurcReqDate(global::System.Int32 ExPurcDetId) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.IsValidAssembly(global::System.Int32 HeaderItemId, ref global::EvmeVio.ISection Section, ref global::Scripting.Dictionary Items, ref global::System.String Error) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::AlmeVan.CInventoryHelper.GetInventoryGLAccounts() { throw new global::System.NotImplementedException(); }
        void global::AlmeVan.CInventoryHelper.FlagInventoryDirty(global::System.Boolean ClearRunningValues, global::System.DateTime StartDate, global::SyraLia.TransactionTypeEnum StartTrxType, global::System.Int32 StartSeqNo) { throw new global::System.NotImplementedException(); }
        void global::AlmeVan.CInventoryHelper.FlagInventoryItemDirty(global::System.Boolean ClearRunningValues, global::System.Int32 ExItemId, global::System.Int32 ExWarehouseId, global::System.DateTime StartDate, global::SyraLia.TransactionTypeEnum StartTrxType, global::System.Int32 StartSeqNo) { throw new global::System.NotImplementedException(); }
        void global::AlmeVan.CInventoryHelper.FlagInventoryItemDirtyEx(global::System.Boolean ClearRunningValues, global::System.Int32 ExItemId, global::System.Int32 ExWarehouseId, global::System.DateTime StartDate, global::SyraLia.TransactionTypeEnum StartTrxType, global::System.Int32 StartSeqNo, global::System.Int32 InTrxId) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetItemDesc(global::System.Int32 InItemId, global::System.Int32 MatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetMatrixAssociationCode(global::System.Int32 MatrixAssociationId) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::AlmeVan.CInventoryHelper.GetFLCostItem(global::System.Int32 InItemId, global::System.Decimal ItemQuantity, global::System.Int32 ExCurrencyId, global::System.DateTime EndDate, ref global::System.String Source, ref global::System.Int32 ExSrcKeyVal, global::System.String ProjectIds, global::System.Boolean LastPurcPriceOnly, global::System.Boolean UseInventoryAtSessionDate, global::System.Boolean UseFIFOMethod, global::System.Int32 ExWarehouseId) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CRecordset global::AlmeVan.CInventoryHelper.OpenItemInventoryDetail(global::System.Int32 ExItemId, global::System.Boolean UseFIFOMethod, global::System.Int32 ExWarehouseId, global::System.DateTime AdjustmentDate, global::System.Int32 SeqNo) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetNextCost(global::System.Int32 InItemId, global::System.Int32 ExWarehouseId, global::System.DateTime EndDate, global::System.Decimal LimitRemainQuantity, global::System.Int32 LimitExSrcKeyVal, global::System.Int32 LimitType, global::System.Int32 LimitSeqNo, global::System.String ProjectIds, global::System.Boolean UseInventoryAtSessionDate) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::AlmeVan.CInventoryHelper.GetWarehouseWithHighestQty(ref global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetLastHighestWarehouseCost(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetAvgHighestWarehouseCost(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetNextHighestWarehouseCost(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetWarehouseFullName(global::System.Int32 InWarehouseId) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::AlmeVan.CInventoryHelper.GetHighestCost(global::System.Int32 InItemId, global::System.Int32 ExWarehouseId) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::AlmeVan.CInventoryHelper.IsMatrix(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::AlmeVan.CInventoryHelper.GetMatrixId(global::System.Int32 InItemId) { throw new global::System.NotImplementedException(); }
        global::System.String global::AlmeVan.CInventoryHelper.GetItemIdAndDescr1(global::System.Int32 InItemId, global::System.String Separator) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
