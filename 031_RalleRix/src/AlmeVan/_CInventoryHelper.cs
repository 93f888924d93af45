/*
 * Declares the managed face of a COM dual interface for inventory work on items, warehouses,
 * purchase orders and invoices. The implementations live in an external COM server. Each method
 * here has no managed body, so every call is marshaled across the interop boundary. Money and
 * quantity values travel as COM CURRENCY, text as BSTR, dates as COM DATE, and loosely typed
 * results as VARIANT. Recordsets, collections and dictionaries from other interop assemblies come
 * back to the caller as COM objects. The declaration holds no state of its own and imposes no call
 * order.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    /// <summary>
    /// The runtime asks the COM object for this GUID when a reference is cast to the interface, so
    /// a changed GUID makes that cast fail. FDual and FDispatchable mean callers can bind through
    /// the vtable or through IDispatch. Vtable slots follow declaration order, so inserting,
    /// removing or reordering members shifts every later slot and breaks early-bound calls.
    /// </summary>
    [ComImport]
    [Guid("2E43B101-7642-4309-9298-0063A2564854")]
    [TypeLibType((TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable))]
    public interface _CInventoryHelper
    {
        /// <summary>
        /// InternalCall with no body hands the call to the COM object, and the DispId must match
        /// the server's member id for late-bound calls. The result is a VARIANT returned as object,
        /// so callers must test its runtime type before converting it.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetInventValue([In] int InItemId, [In][Optional][DefaultParameterValue(true)] bool UseInventoryAtSessionDate);

        /// <summary>
        /// EndDate comes before StartDate here, so positional callers must follow this order rather
        /// than the StartDate-first order used elsewhere. Every optional date in this interface
        /// carries the same DateTimeConstant default, so the server cannot tell an omitted date
        /// from that value passed explicitly. AdditionalCriterias is in/out, so the caller's string
        /// may be replaced when the call returns.
        /// </summary>
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetQtyInStockRange([In] int InItemId, [In][Optional][DefaultParameterValue(0)] int ExWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime EndDate, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime StartDate, [In][Optional][MarshalAs(UnmanagedType.BStr)] string ProjectIds, [In][Optional][DefaultParameterValue(false)] bool UseItemKitValue, [In][Optional][DefaultParameterValue(false)] bool IsKit, [In][Optional][DefaultParameterValue(false)] bool IncludeReplacements, [In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string AdditionalCriterias, [In] bool UseInventoryAtSessionDate = true, [In] int MatrixAssociationId = 0);

        /// <summary>
        /// ExWarehouseId is last here but second in GetQtyInStockRange, so argument lists cannot be
        /// copied between the two. QueryLimitExSrcKeyVal is optional with no stated default, so C#
        /// passes 0 when it is omitted.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAvgCostRange([In] int InItemId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime EndDate, [In][Optional][MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, [In][Optional] int QueryLimitExSrcKeyVal, [In] bool UseInventoryAtSessionDate = true, [In] int ExWarehouseId = 0);

        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ItemIsKit([In] int InItemId);

        /// <summary>
        /// The recordset comes back as a runtime callable wrapper. The underlying COM object stays
        /// alive until that wrapper is released or collected.
        /// </summary>
        [DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        SysaFen.CRecordset GetKitComponents([In] int InItemId);

        /// <summary>
        /// EndDate is optional with no DateTimeConstant, unlike the other dates, so omitting it
        /// passes default(DateTime) rather than the shared constant. Source, ExSrcKeyVal and
        /// ExCurrencyId are in/out, so the server may overwrite the caller's variables.
        /// </summary>
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetLastCost([In] int InItemId, [In][Optional] DateTime EndDate, [In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string Source, [In][Out][Optional] ref int ExSrcKeyVal, [In][Out][Optional][DefaultParameterValue(0)] ref int ExCurrencyId, [In][Optional][MarshalAs(UnmanagedType.BStr)] string ProjectIds, [In][Optional][DefaultParameterValue(false)] bool LastPurcPriceOnly, [In][Optional][MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, [In][Optional] int QueryLimitExSrcKeyVal, [In] bool UseInventoryAtSessionDate = true, [In] int ExWarehouseId = 0);

        /// <summary>
        /// SaleFactor crosses as CURRENCY, which is an integer count of ten-thousandths. For
        /// example, 2.5 travels as 25000, and a fifth decimal digit is not kept.
        /// </summary>
        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetUnit([In] int InItemId, [In][MarshalAs(UnmanagedType.Currency)] decimal SaleFactor);

        /// <summary>
        /// A null BSTR from the server arrives as a null string, so callers should check for null
        /// before using the unit text.
        /// </summary>
        [DispId(1610809358)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetStockUnit([In] int InItemId);

        [DispId(1610809359)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetSaleUnit([In] int InItemId);

        /// <summary>
        /// ExPurcId is in/out, so the caller's value may be replaced. When it is omitted, 0 is
        /// passed.
        /// </summary>
        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        DateTime GetEtaToReceive([In] int InItemId, [In][Optional][DefaultParameterValue(0)] int InWarehouseId, [In][Out][Optional] ref int ExPurcId, [In] int ExMatrixAssociationId = 0);

        /// <summary>
        /// This method and GetQtyToReceive have the same parameter types but separate DispIds, so
        /// they are distinct server members and cannot be swapped for each other. DateFrom precedes
        /// DateTo here.
        /// </summary>
        [DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetItemQtyToReceive([In] int InItemId, [In][Optional][DefaultParameterValue(0)] int ExWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int InSuppID = 0, [In] bool UseInventoryAtSessionDate = true, [In] int MatrixAssociationId = 0);

        /// <summary>
        /// InvoiType is marshaled as its underlying integer. The optional bool has no stated
        /// default, so it is false when omitted.
        /// </summary>
        [DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetItemQtyAvailableOnHand([In] int InItemId, [In] int InWarehouseId, [In][MarshalAs(UnmanagedType.Currency)] decimal QtyRequested, [In] SyraLia.InvoiceTypeEnum InvoiType, [In][Optional] bool blnCountItemToReceiveHasAvailable, [In] int MatrixAssociationId = 0);

        /// <summary>
        /// QtyRequested comes before InWarehouseId here, the reverse of GetItemQtyAvailableOnHand.
        /// An int warehouse id would still convert implicitly to the decimal slot, so positional
        /// calls need care.
        /// </summary>
        [DispId(1610809363)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetMissingQtyOnHand([In] int InItemId, [In][MarshalAs(UnmanagedType.Currency)] decimal QtyRequested, [In] int InWarehouseId, [In][MarshalAs(UnmanagedType.Currency)] decimal SaleFactor, [In][MarshalAs(UnmanagedType.Currency)] decimal PurchaseFactor, [In] SyraLia.InvoiceTypeEnum InvoiType, [In] int MatrixAssociationId = 0);

        [DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetOrdersLinkedToPOMissingQty([In] int ExPurcDetId, [In] int ExcludedExInvoiDetId = 0);

        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetQtyToReceive([In] int InItemId, [In][Optional][DefaultParameterValue(0)] int InWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int InSuppID = 0, [In] bool UseInventoryAtSessionDate = true, [In] int MatrixAssociationId = 0);

        /// <summary>
        /// The recordset is passed by reference, so after the call the caller's variable holds
        /// whatever reference the server returns.
        /// </summary>
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal CalculateQtyToReceiveOnCurrentRcsPosition([In][Out][MarshalAs(UnmanagedType.Interface)] ref SysaFen.CRecordset rcsQtyToReceive, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo);

        [DispId(1610809367)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetQtyToReceiveNotCompleted([In] int InItemId, [In] int InWarehouseId = 0, [In] int InMatrixAssId = 0);

        [DispId(1610809368)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetReservedQtyByConfiguration([In] int InItemId, [In] int InWarehouseId = 0, [In] int MatrixAssociationId = 0);

        /// <summary>
        /// UseReservedQtyOnOrder defaults to false while UseInventoryAtSessionDate defaults to
        /// true. Named arguments let a caller set only the later flags without restating the dates.
        /// </summary>
        [DispId(1610809369)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetReservedQty([In] int InItemId, [In][Optional][DefaultParameterValue(0)] int InWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] bool UseInventoryAtSessionDate = true, [In] int MatrixAssociationId = 0, [In] bool UseReservedQtyOnOrder = false);

        /// <summary>
        /// IncludeExpected and UseFacPurc both default to false. Unlike
        /// GetQtyReceivedExpectedForPO, this method takes the extra IncludeExpected flag.
        /// </summary>
        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetQtyReceivedForPO([In] int InDetLineId, [In][Optional][DefaultParameterValue(false)] bool IncludeExpected, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] bool UseFacPurc = false);

        /// <summary>
        /// When ExcludedInvoiceDetId is omitted, the server receives a VARIANT holding a 16-bit -1.
        /// An int passed explicitly arrives as a 32-bit VARIANT instead, so the VARIANT type the
        /// server sees depends on the caller. InvoiDetCount is in/out.
        /// </summary>
        [DispId(1610809371)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetLinkedInvoiceDetailSummaryForPO([In] int PurcDetId, [In][Optional][DefaultParameterValue((short)(-1))][MarshalAs(UnmanagedType.Struct)] object ExcludedInvoiceDetId, [In][Out][Optional] ref int InvoiDetCount);

        /// <summary>
        /// Void methods report nothing back. A failing HRESULT from the server surfaces as an
        /// exception, so a call that returns without throwing is the only success signal.
        /// </summary>
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void LinkInvoiceDetToPODet([In] int InInvoiDetId, [In] int ExPurcDetId);

        /// <summary>
        /// The status enum crosses as its integer value. A value with no named member still arrives
        /// cast to the enum.
        /// </summary>
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        SyraLia.POStatusEnum GetPOStatus([In] int InPurcId);

        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetPOStatus([In] int InPurcId, [In] SyraLia.POStatusEnum POStatus);

        [DispId(1610809375)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetQtyReceivedExpectedForPO([In] int InDetLineId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] bool UseFacPurc = false);

        [DispId(1610809376)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetQtyInvoicedForReception([In] int ReceptionPurcDetId, [In] int InvoicePurcId = 0, [In] bool IgnoreInvoiceCreatedAfter = false);

        [DispId(1610809377)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetItemQtyOrderedForPO([In] int ExPurcDetId);

        /// <summary>
        /// Two results come back: the date as the return value and a quantity through the
        /// by-reference QtyReceived.
        /// </summary>
        [DispId(1610809378)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        DateTime GetInvoiceItemDeliveryDueDate([In] int InInvoiDetId, [In][Out][MarshalAs(UnmanagedType.Currency)] ref decimal QtyReceived);

        /// <summary>
        /// PurcId is an in/out BSTR here, whereas purchase ids elsewhere in this interface are
        /// ints. QtyReceived and DueDate may also be overwritten.
        /// </summary>
        [DispId(1610809379)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetInvoiceItemLinkedPoInfo([In] int InInvoiDetId, [In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string PurcId, [In][Out][Optional][MarshalAs(UnmanagedType.Currency)] ref decimal QtyReceived, [In][Out][Optional] ref DateTime DueDate);

        /// <summary>
        /// This method, GetUnitsAssembled, GetSales and GetUnisConsumed all share one shape: a
        /// required date range, an input-only criteria string, and a matrix id that defaults to 0.
        /// Because the dates are required, no constant date default applies.
        /// </summary>
        [DispId(1610809380)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetUnitsSold([In] int InItemId, [In] DateTime DateFrom, [In] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);

        [DispId(1610809381)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetUnitsAssembled([In] int InItemId, [In] DateTime DateFrom, [In] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);

        [DispId(1610809382)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetSales([In] int InItemId, [In] DateTime DateFrom, [In] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);

        /// <summary>
        /// StartDate precedes EndDate here, the opposite of GetQtyInStockRange.
        /// </summary>
        [DispId(1610809383)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetTotalUnitsSoldRange([In] int InItemId, [In][Optional][DefaultParameterValue(0)] int InWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime StartDate, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime EndDate, [In] int ExMatrixAssociationId = 0);

        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetTotalSupplierPurcQty([In] int InItemId, [In] int InSuppID);

        [DispId(1610809385)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetAvgSupplierDelay([In] int InItemId, [In] int InSuppID);

        /// <summary>
        /// SessionDate is required, while StartDate and EndDate may be omitted and then take the
        /// shared constant default.
        /// </summary>
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAvgMonthlyUsage([In] int InItemId, [In] DateTime SessionDate, [In][Optional][DefaultParameterValue(0)] int InWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime StartDate, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime EndDate, [In][Optional][DefaultParameterValue(false)] bool IncludeAssembly);

        /// <summary>
        /// CostCalculMeth is a plain int, so the compiler places no limit on its value.
        /// </summary>
        [DispId(1610809387)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAssemblyComponentsCost([In] int InItemId, [In] int CostCalculMeth, [In] DateTime EndDate);

        /// <summary>
        /// All four inputs and the result cross as CURRENCY, so each value is cut to four decimal
        /// places before the server sees it.
        /// </summary>
        [DispId(1610809389)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal CalculateAverageCost([In][MarshalAs(UnmanagedType.Currency)] decimal RunningAvgCost, [In][MarshalAs(UnmanagedType.Currency)] decimal RunningQty, [In][MarshalAs(UnmanagedType.Currency)] decimal CurrentQty, [In][MarshalAs(UnmanagedType.Currency)] decimal CurrentCost);

        /// <summary>
        /// SaleFactor defaults to 0.0000m, so omitting it is the same as passing zero.
        /// </summary>
        [DispId(1610809390)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal CalculateAndFormatQtyOnHand([In][MarshalAs(UnmanagedType.Currency)] decimal QtyOnHand, [In][MarshalAs(UnmanagedType.Currency)] decimal SaleFactor = 0.0000m);

        [DispId(1610809391)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal CalculateAndFormatQtyReserved([In][MarshalAs(UnmanagedType.Currency)] decimal QtyReserved, [In][MarshalAs(UnmanagedType.Currency)] decimal SaleFactor = 0.0000m);

        /// <summary>
        /// Like the two methods above, this one takes its quantities as CURRENCY and defaults
        /// SaleFactor to zero.
        /// </summary>
        [DispId(1610809392)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal CalculateAndFormatQtyAvailable([In][MarshalAs(UnmanagedType.Currency)] decimal QtyOnHand, [In][MarshalAs(UnmanagedType.Currency)] decimal QtyReserved, [In][MarshalAs(UnmanagedType.Currency)] decimal SaleFactor = 0.0000m);

        [DispId(1610809393)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal FormatQtyToReceive([In][MarshalAs(UnmanagedType.Currency)] decimal QtyToReceive);

        [DispId(1610809394)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetItemBarCodeValue([In] int InItemId, [In] int MatrixAssociationId = 0);

        /// <summary>
        /// The purchase account comes back as a VARIANT, while GetDiscAccount returns a plain int,
        /// so the two results need different handling.
        /// </summary>
        [DispId(1610809395)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        object GetPurchAccount([In] int InItemId);

        [DispId(1610809396)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetDiscAccount([In] int InItemId);

        [DispId(1610809397)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetItemId([In] int InItemId);

        [DispId(1610809398)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetItemPrice([In] int InItemId);

        [DispId(1610809400)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ItemInTransactions([In] int InItemId);

        [DispId(1610809401)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int ItemInTransactionsCount([In] int InItemId);

        [DispId(1610809402)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetUnisConsumed([In] int InItemId, [In] DateTime DateFrom, [In] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);

        /// <summary>
        /// AdjustAvgCost and AdjustLastCost are in/out, so the server may change the caller's
        /// flags. ExSrcKeyVal is a string here and in InvenDetAdjustAvgCost, but an int in
        /// InvenDetAdjustLastCost.
        /// </summary>
        [DispId(1610809403)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InvenDetAdjustCost([In] int TrxType, [In][MarshalAs(UnmanagedType.BStr)] string ExSrcKeyVal, [In] int ExDetId, [In][MarshalAs(UnmanagedType.Currency)] decimal Qty, [In] bool Invoiced, [In][Out] ref bool AdjustAvgCost, [In][Out] ref bool AdjustLastCost);

        [DispId(1610809404)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool InvenDetAdjustAvgCost([In] int TrxType, [In][MarshalAs(UnmanagedType.BStr)] string ExSrcKeyVal, [In] int ExDetId, [In][MarshalAs(UnmanagedType.Currency)] decimal Qty, [In] bool Invoiced);

        /// <summary>
        /// TrxType is the enum here but a plain int in the two methods above, so callers must
        /// convert between the forms.
        /// </summary>
        [DispId(1610809405)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool InvenDetAdjustLastCost([In] SyraLia.TransactionTypeEnum TrxType, [In] int ExSrcKeyVal, [In] int ExDetId, [In][MarshalAs(UnmanagedType.Currency)] decimal Qty, [In] bool Invoiced);

        [DispId(1610809406)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsReceptionAdjustment2([In] int ExSrcKeyVal, [In] int ExDetId);

        /// <summary>
        /// This method differs from IsReceptionAdjustment2 only by the optional in/out ExRecId,
        /// which is 0 when omitted.
        /// </summary>
        [DispId(1610809407)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsReceptionAdjustment([In] int ExSrcKeyVal, [In] int ExDetId, [In][Out][Optional] ref int ExRecId);

        /// <summary>
        /// The result is a VARIANT, so callers must check its runtime type before treating it as a
        /// date.
        /// </summary>
        [DispId(1610809409)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        object GetPurcReqDate([In] int ExPurcDetId);

        /// <summary>
        /// Section, Items and Error are all passed by reference, so the server may replace any of
        /// the caller's objects or text.
        /// </summary>
        [DispId(1610809410)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsValidAssembly([In] int HeaderItemId, [In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection Section, [In][Out][MarshalAs(UnmanagedType.Interface)] ref scrrun.Dictionary Items, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Error);

        /// <summary>
        /// A VBA Collection is indexed from 1, not 0.
        /// </summary>
        [DispId(1610809411)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        VBA.Collection GetInventoryGLAccounts();

        /// <summary>
        /// StartTrxType defaults to ttConsolidation and StartSeqNo to 0. The item and Ex overloads
        /// below keep these defaults, and the Ex overload adds InTrxId.
        /// </summary>
        [DispId(1610809412)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FlagInventoryDirty([In] bool ClearRunningValues, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime StartDate, [In] SyraLia.TransactionTypeEnum StartTrxType = SyraLia.TransactionTypeEnum.ttConsolidation, [In] int StartSeqNo = 0);

        [DispId(1610809413)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FlagInventoryItemDirty([In] bool ClearRunningValues, [In] int ExItemId, [In] int ExWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime StartDate, [In] SyraLia.TransactionTypeEnum StartTrxType = SyraLia.TransactionTypeEnum.ttConsolidation, [In] int StartSeqNo = 0);

        [DispId(1610809414)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FlagInventoryItemDirtyEx([In] bool ClearRunningValues, [In] int ExItemId, [In] int ExWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime StartDate, [In] SyraLia.TransactionTypeEnum StartTrxType = SyraLia.TransactionTypeEnum.ttConsolidation, [In] int StartSeqNo = 0, [In] int InTrxId = 0);

        [DispId(1610809415)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetItemDesc([In] int InItemId, [In] int MatrixAssociationId = 0);

        [DispId(1610809416)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetMatrixAssociationCode([In] int MatrixAssociationId);

        /// <summary>
        /// ItemQuantity defaults to 1. UseFIFOMethod and ExWarehouseId are optional with no stated
        /// default, so they arrive as false and 0. Source and ExSrcKeyVal are in/out.
        /// </summary>
        [DispId(1610809417)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        VBA.Collection GetFLCostItem([In] int InItemId, [In][Optional][MarshalAs(UnmanagedType.Currency)][DecimalConstant(0,0,0u,0u,1u)] decimal ItemQuantity, [In][Optional][DefaultParameterValue(0)] int ExCurrencyId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime EndDate, [In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string Source, [In][Out][Optional] ref int ExSrcKeyVal, [In][Optional][MarshalAs(UnmanagedType.BStr)] string ProjectIds, [In][Optional][DefaultParameterValue(false)] bool LastPurcPriceOnly, [In][Optional][DefaultParameterValue(true)] bool UseInventoryAtSessionDate, [In][Optional] bool UseFIFOMethod, [In][Optional] int ExWarehouseId);

        /// <summary>
        /// The returned recordset is a COM object owned by the caller through its wrapper.
        /// AdjustmentDate takes the shared constant date default when omitted.
        /// </summary>
        [DispId(1610809418)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenItemInventoryDetail([In] int ExItemId, [In] bool UseFIFOMethod, [In][Optional][DefaultParameterValue(0)] int ExWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In] int SeqNo = 0);

        /// <summary>
        /// Every argument after EndDate uses C# default syntax, so named arguments are the
        /// practical way to set a single limit.
        /// </summary>
        [DispId(1610809419)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetNextCost([In] int InItemId, [In] int ExWarehouseId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime EndDate, [In][MarshalAs(UnmanagedType.Currency)] decimal LimitRemainQuantity = 0.0000m, [In] int LimitExSrcKeyVal = 0, [In] int LimitType = 0, [In] int LimitSeqNo = 0, [In][MarshalAs(UnmanagedType.BStr)] string ProjectIds = "", [In] bool UseInventoryAtSessionDate = true);

        /// <summary>
        /// The item id is passed by reference, so the caller's variable may differ after the call.
        /// </summary>
        [DispId(1610809420)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetWarehouseWithHighestQty([In][Out] ref int InItemId);

        [DispId(1610809421)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetLastHighestWarehouseCost([In] int InItemId);

        [DispId(1610809422)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAvgHighestWarehouseCost([In] int InItemId);

        [DispId(1610809423)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetNextHighestWarehouseCost([In] int InItemId);

        [DispId(1610809424)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetWarehouseFullName([In] int InWarehouseId);

        [DispId(1610809425)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetHighestCost([In] int InItemId, [In] int ExWarehouseId);

        [DispId(1610809426)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsMatrix([In] int InItemId);

        [DispId(1610809427)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetMatrixId([In] int InItemId);

        /// <summary>
        /// When Separator is omitted, " - " is passed as the text placed between the two parts of
        /// the result.
        /// </summary>
        [DispId(1610809428)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetItemIdAndDescr1([In] int InItemId, [In][Optional][DefaultParameterValue(" - ")][MarshalAs(UnmanagedType.BStr)] string Separator);
    }
}
