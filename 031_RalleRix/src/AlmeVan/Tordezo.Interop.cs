/*
 * Gives .NET code early-bound access to one COM inventory component through three declarations
 * that must stay in step: the CInventoryHelper interface, the _CInventoryHelper interface that
 * shares its IID and names the creatable class, and CInventoryHelperClass, whose methods are all
 * extern stubs that the runtime forwards to the COM object. Code creates the object with new on
 * the class or on _CInventoryHelper, then calls any member through either type; no managed state
 * is kept between calls, so every result comes from the COM server. Attributes on each parameter
 * fix how values cross the boundary: decimals as CURRENCY, strings as BSTR, object as VARIANT,
 * interfaces as COM pointers, and ref parameters in both directions. The class and the interface
 * list the same members in the same order with the same DispIds, but the class gives default
 * values to more trailing parameters, so a short call can compile against the class and fail
 * against the interface.
 */
namespace AlmeVan {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// ComImport with this Guid makes the runtime resolve a cast of a COM object to this interface
    /// with QueryInterface on that IID, and a failed query surfaces as InvalidCastException.
    /// FCanCreate only marks the type library entry as creatable; creation itself goes through the
    /// CoClass named on _CInventoryHelper.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("e85be4b2-e2d2-4d0f-bb0f-1a665fedd511")]
    [ComImport()]
    public interface CInventoryHelper {
        /// <summary>
        /// With no InterfaceType attribute the interface is treated as dual, so early-bound calls
        /// use the vtable slot given by declaration order, after the IUnknown and IDispatch slots.
        /// Moving, inserting or removing a member shifts every later slot and sends calls to the
        /// wrong server method, while the DispId only matters for late-bound IDispatch calls.
        /// GetInventValue returns a VARIANT unboxed into object, so callers must test its runtime
        /// type before using it.
        /// </summary>
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetInventValue(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DefaultParameterValue(true)] bool UseInventoryAtSessionDate);
        
        /// <summary>
        /// Both dates default to the same fixed tick constant when omitted. C# copies optional
        /// defaults into each calling assembly at compile time, so changing a default here only
        /// takes effect once callers are rebuilt. AdditionalCriterias is in/out: the server may
        /// overwrite the caller's string, and a caller that passes it without ref (allowed for COM
        /// imports) gets a temporary and loses whatever the server writes back.
        /// </summary>
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetQtyInStockRange(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int ExWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds, 
                        [In()] [Optional()] [DefaultParameterValue(false)] bool UseItemKitValue, 
                        [In()] [Optional()] [DefaultParameterValue(false)] bool IsKit, 
                        [In()] [Optional()] [DefaultParameterValue(false)] bool IncludeReplacements, 
                        [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string AdditionalCriterias, 
                        [In()] bool UseInventoryAtSessionDate = true, 
                        [In()] int MatrixAssociationId = 0);
        
        /// <summary>
        /// Through this interface UseInventoryAtSessionDate and ExWarehouseId have no default and
        /// must be passed, by name if the optional parameters before them are skipped; the class
        /// copy defaults them to true and 0. QueryLimitExSrcKeyVal is Optional with no value, so
        /// leaving it out sends 0.
        /// </summary>
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAvgCostRange(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, 
                        [In()] [Optional()] int QueryLimitExSrcKeyVal, 
                        [In()] bool UseInventoryAtSessionDate, 
                        [In()] int ExWarehouseId);
        
        /// <summary>
        /// bool in a COM interface method travels as VARIANT_BOOL, where true is -1; the marshaler
        /// converts both ways, so managed callers see an ordinary bool.
        /// </summary>
        [DispId(1610809352)]
        bool ItemIsKit([In()] int InItemId);
        
        /// <summary>
        /// The returned interface pointer is wrapped in a runtime callable wrapper. The COM
        /// recordset stays alive until that wrapper is collected or released with
        /// Marshal.ReleaseComObject, so code holding many of them may need to release them
        /// explicitly.
        /// </summary>
        [DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset GetKitComponents([In()] int InItemId);
        
        /// <summary>
        /// Unlike its neighbours, EndDate is Optional without a DateTimeConstant, so an omitted
        /// EndDate is sent as default(DateTime) rather than the shared tick constant. Source,
        /// ExSrcKeyVal and ExCurrencyId are in/out, so pass them with ref to read what the server
        /// writes. The last two parameters are required here but default to true and 0 in the class
        /// copy.
        /// </summary>
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetLastCost(
                        [In()] int InItemId, 
                        [In()] [Optional()] System.DateTime EndDate, 
                        [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string Source, 
                        [In(), Out()] [Optional()] ref int ExSrcKeyVal, 
                        [In(), Out()] [Optional()] [DefaultParameterValue(0)] ref int ExCurrencyId, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds, 
                        [In()] [Optional()] [DefaultParameterValue(false)] bool LastPurcPriceOnly, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, 
                        [In()] [Optional()] int QueryLimitExSrcKeyVal, 
                        [In()] bool UseInventoryAtSessionDate, 
                        [In()] int ExWarehouseId);
        
        /// <summary>
        /// SaleFactor crosses as CURRENCY, a 64-bit integer scaled by 10,000: a factor of 2.5
        /// travels as 25000. Digits past the fourth decimal place cannot be carried, and a decimal
        /// outside the CURRENCY range fails to convert before the server is called.
        /// </summary>
        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetUnit([In()] int InItemId, [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor);
        
        /// <summary>
        /// The returned BSTR is copied into a managed string and the runtime frees the native
        /// string, so callers never own COM memory here.
        /// </summary>
        [DispId(1610809358)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetStockUnit([In()] int InItemId);
        
        [DispId(1610809359)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSaleUnit([In()] int InItemId);
        
        /// <summary>
        /// The DateTime result travels as a COM DATE, a double, and comes back as a DateTime.
        /// ExPurcId is in/out, so a value the server writes reaches only a caller that passed a
        /// variable with ref. ExMatrixAssociationId is required here; the class copy defaults it to
        /// 0.
        /// </summary>
        [DispId(1610809360)]
        System.DateTime GetEtaToReceive(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                        [In(), Out()] [Optional()] ref int ExPurcId, 
                        [In()] int ExMatrixAssociationId);
        
        /// <summary>
        /// The last three parameters are required here but defaulted in the class copy to InSuppID
        /// 0, UseInventoryAtSessionDate true and MatrixAssociationId 0. For example,
        /// GetItemQtyToReceive(itemId) compiles against CInventoryHelperClass, while the same call
        /// through this interface needs InSuppID, UseInventoryAtSessionDate and MatrixAssociationId
        /// supplied, named if the dates are skipped.
        /// </summary>
        [DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetItemQtyToReceive(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int ExWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                        [In()] int InSuppID, 
                        [In()] bool UseInventoryAtSessionDate, 
                        [In()] int MatrixAssociationId);
        
        /// <summary>
        /// InvoiType travels as the enum's underlying integer. blnCountItemToReceiveHasAvailable is
        /// Optional with no value, so omitting it sends false. MatrixAssociationId is required here
        /// and defaults to 0 only in the class copy.
        /// </summary>
        [DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetItemQtyAvailableOnHand(
                        [In()] int InItemId, 
                        [In()] int InWarehouseId, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyRequested, 
                        [In()] SyraLia.InvoiceTypeEnum InvoiType, 
                        [In()] [Optional()] bool blnCountItemToReceiveHasAvailable, 
                        [In()] int MatrixAssociationId);
        
        /// <summary>
        /// Here QtyRequested comes before InWarehouseId, the reverse of GetItemQtyAvailableOnHand.
        /// Because an int converts implicitly to decimal, a call written in the other method's
        /// order still compiles when the quantity is an int variable, and the two values then reach
        /// the wrong parameters; named arguments avoid this. SaleFactor and PurchaseFactor both
        /// cross as CURRENCY with four decimal places.
        /// </summary>
        [DispId(1610809363)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetMissingQtyOnHand(
                        [In()] int InItemId, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyRequested, 
                        [In()] int InWarehouseId, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal PurchaseFactor, 
                        [In()] SyraLia.InvoiceTypeEnum InvoiType, 
                        [In()] int MatrixAssociationId);
        
        /// <summary>
        /// ExcludedExInvoiDetId has no default in this interface; the class copy defaults it to 0,
        /// so a one-argument call only compiles against the class.
        /// </summary>
        [DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetOrdersLinkedToPOMissingQty([In()] int ExPurcDetId, [In()] int ExcludedExInvoiDetId);
        
        /// <summary>
        /// Its parameter list matches GetItemQtyToReceive except that the warehouse parameter is
        /// named InWarehouseId, which matters for calls that use named arguments. Unlike that
        /// method, this interface copy also declares the trailing defaults, so the short form
        /// compiles through either type.
        /// </summary>
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetQtyToReceive(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                        [In()] int InSuppID = 0, 
                        [In()] bool UseInventoryAtSessionDate = true, 
                        [In()] int MatrixAssociationId = 0);
        
        /// <summary>
        /// The recordset is passed by reference as an interface pointer, so the server may hand
        /// back a different object; after the call the caller's variable can refer to a new wrapper
        /// while other references still point at the old one. Both dates default to the shared tick
        /// constant.
        /// </summary>
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal CalculateQtyToReceiveOnCurrentRcsPosition(
                        [In(), Out()] [MarshalAs(UnmanagedType.Interface)] ref SysaFen.CRecordset rcsQtyToReceive, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo);
        
        /// <summary>
        /// Warehouse and matrix ids are required here; the class copy defaults both to 0, so
        /// GetQtyToReceiveNotCompleted(itemId) only compiles against the class.
        /// </summary>
        [DispId(1610809367)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetQtyToReceiveNotCompleted([In()] int InItemId, [In()] int InWarehouseId, [In()] int InMatrixAssId);
        
        /// <summary>
        /// As with the method above, InWarehouseId and MatrixAssociationId are required through the
        /// interface and default to 0 only in the class copy.
        /// </summary>
        [DispId(1610809368)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetReservedQtyByConfiguration([In()] int InItemId, [In()] int InWarehouseId, [In()] int MatrixAssociationId);
        
        /// <summary>
        /// The last three parameters carry C# defaults in both copies (true, 0, false), so
        /// GetReservedQty(itemId) compiles through either type. Omitted dates are sent as the
        /// shared tick constant.
        /// </summary>
        [DispId(1610809369)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetReservedQty(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                        [In()] bool UseInventoryAtSessionDate = true, 
                        [In()] int MatrixAssociationId = 0, 
                        [In()] bool UseReservedQtyOnOrder = false);
        
        /// <summary>
        /// UseFacPurc is required here but defaults to false in the class copy. IncludeExpected
        /// defaults to false in both.
        /// </summary>
        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetQtyReceivedForPO(
                        [In()] int InDetLineId, 
                        [In()] [Optional()] [DefaultParameterValue(false)] bool IncludeExpected, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                        [In()] bool UseFacPurc);
        
        /// <summary>
        /// ExcludedInvoiceDetId travels as a VARIANT. This interface's default boxes an int -1,
        /// while the class copy boxes a short -1, so an omitted argument reaches the server as a
        /// four-byte or a two-byte integer VARIANT depending on which type the call was compiled
        /// against; both hold -1. InvoiDetCount is in/out and needs ref to be read back.
        /// </summary>
        [DispId(1610809371)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetLinkedInvoiceDetailSummaryForPO(
                        [In()] int PurcDetId, 
                        [In()] [Optional()] [DefaultParameterValue(-1)] [MarshalAs(UnmanagedType.Struct)] object ExcludedInvoiceDetId, 
                        [In(), Out()] [Optional()] ref int InvoiDetCount);
        
        /// <summary>
        /// Void methods still report failure: a failing HRESULT from the server surfaces as an
        /// exception, usually a COMException, so callers that must continue should catch it around
        /// the call.
        /// </summary>
        [DispId(1610809372)]
        void LinkInvoiceDetToPODet([In()] int InInvoiDetId, [In()] int ExPurcDetId);
        
        /// <summary>
        /// The returned integer is cast to POStatusEnum without validation, so a value the server
        /// sends that matches no defined member still arrives as an enum value; switch statements
        /// should keep a default branch.
        /// </summary>
        [DispId(1610809373)]
        SyraLia.POStatusEnum GetPOStatus([In()] int InPurcId);
        
        /// <summary>
        /// POStatus is sent as the enum's underlying integer; any cast integer is accepted by the
        /// marshaler.
        /// </summary>
        [DispId(1610809374)]
        void SetPOStatus([In()] int InPurcId, [In()] SyraLia.POStatusEnum POStatus);
        
        /// <summary>
        /// Same shape as GetQtyReceivedForPO without IncludeExpected. UseFacPurc is required here
        /// and defaults to false in the class copy.
        /// </summary>
        [DispId(1610809375)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetQtyReceivedExpectedForPO(
                        [In()] int InDetLineId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                        [In()] bool UseFacPurc);
        
        /// <summary>
        /// Both trailing parameters are required here; the class copy defaults InvoicePurcId to 0
        /// and IgnoreInvoiceCreatedAfter to false.
        /// </summary>
        [DispId(1610809376)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetQtyInvoicedForReception(
                        [In()] int ReceptionPurcDetId, 
                        [In()] int InvoicePurcId, 
                        [In()] bool IgnoreInvoiceCreatedAfter);
        
        [DispId(1610809377)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetItemQtyOrderedForPO([In()] int ExPurcDetId);
        
        /// <summary>
        /// QtyReceived is an in/out CURRENCY value: the caller's decimal is sent and may be
        /// overwritten, alongside the DateTime result, so pass a variable with ref to see it.
        /// </summary>
        [DispId(1610809378)]
        System.DateTime GetInvoiceItemDeliveryDueDate(
                        [In()] int InInvoiDetId, 
                        [In(), Out()] [MarshalAs(UnmanagedType.Currency)] ref decimal QtyReceived);
        
        /// <summary>
        /// All three outputs are Optional ref parameters. For COM imports C# lets a caller leave
        /// them out or pass them without ref, in which case the compiler uses temporaries and
        /// discards what the server writes; pass variables with ref to read PurcId, QtyReceived and
        /// DueDate. PurcId is a BSTR string, not an int.
        /// </summary>
        [DispId(1610809379)]
        int GetInvoiceItemLinkedPoInfo(
                        [In()] int InInvoiDetId, 
                        [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string PurcId, 
                        [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.Currency)] ref decimal QtyReceived, 
                        [In(), Out()] [Optional()] ref System.DateTime DueDate);
        
        /// <summary>
        /// DateFrom and DateTo are required here, with no tick-constant default, unlike the range
        /// methods. ExMatrixAssociationId is required through the interface and defaults to 0 in
        /// the class copy.
        /// </summary>
        [DispId(1610809380)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetUnitsSold(
                        [In()] int InItemId, 
                        [In()] System.DateTime DateFrom, 
                        [In()] System.DateTime DateTo, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                        [In()] int ExMatrixAssociationId);
        
        /// <summary>
        /// GetUnitsSold, GetUnitsAssembled, GetSales and GetUnisConsumed share one parameter list
        /// and order, so a call can move between them by changing only the method name.
        /// </summary>
        [DispId(1610809381)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetUnitsAssembled(
                        [In()] int InItemId, 
                        [In()] System.DateTime DateFrom, 
                        [In()] System.DateTime DateTo, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                        [In()] int ExMatrixAssociationId);
        
        [DispId(1610809382)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetSales(
                        [In()] int InItemId, 
                        [In()] System.DateTime DateFrom, 
                        [In()] System.DateTime DateTo, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                        [In()] int ExMatrixAssociationId);
        
        /// <summary>
        /// StartDate comes before EndDate here, while GetQtyInStockRange takes EndDate first. Both
        /// are DateTime, so a positional call copied between the two compiles with the dates
        /// swapped; named arguments keep them straight.
        /// </summary>
        [DispId(1610809383)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetTotalUnitsSoldRange(
                        [In()] int InItemId, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                        [In()] int ExMatrixAssociationId);
        
        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetTotalSupplierPurcQty([In()] int InItemId, [In()] int InSuppID);
        
        /// <summary>
        /// The result is a plain int rather than CURRENCY, so no fractional part crosses back.
        /// </summary>
        [DispId(1610809385)]
        int GetAvgSupplierDelay([In()] int InItemId, [In()] int InSuppID);
        
        /// <summary>
        /// SessionDate is required and comes right after the item id; the optional warehouse and
        /// dates follow. IncludeAssembly is required here and defaults to false in the class copy.
        /// </summary>
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAvgMonthlyUsage(
                        [In()] int InItemId, 
                        [In()] System.DateTime SessionDate, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                        [In()] bool IncludeAssembly);
        
        /// <summary>
        /// CostCalculMeth is a plain int, so any value compiles and nothing on the managed side
        /// restricts it. EndDate is required and has no default in either copy.
        /// </summary>
        [DispId(1610809387)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAssemblyComponentsCost([In()] int InItemId, [In()] int CostCalculMeth, [In()] System.DateTime EndDate);
        
        /// <summary>
        /// All four inputs and the result cross as CURRENCY, each an integer scaled by 10,000; for
        /// example a RunningAvgCost of 3.125 travels as 31250. Inputs with more than four decimal
        /// places lose those digits before the server sees them, so repeated round trips through
        /// this method can drift from a managed decimal computation.
        /// </summary>
        [DispId(1610809389)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal CalculateAverageCost(
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal RunningAvgCost, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal RunningQty, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal CurrentQty, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal CurrentCost);
        
        /// <summary>
        /// The result is a CURRENCY decimal, not a string. SaleFactor is required here; the class
        /// copy defaults it to 0.0000M.
        /// </summary>
        [DispId(1610809390)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal CalculateAndFormatQtyOnHand(
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyOnHand, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor);
        
        [DispId(1610809391)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal CalculateAndFormatQtyReserved(
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyReserved, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor);
        
        /// <summary>
        /// Takes both the on-hand and reserved quantities plus the factor, all as CURRENCY;
        /// SaleFactor is required through the interface and defaults to 0.0000M in the class copy.
        /// </summary>
        [DispId(1610809392)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal CalculateAndFormatQtyAvailable(
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyOnHand, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyReserved, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor);
        
        /// <summary>
        /// One CURRENCY value in and one out, so the input is limited to four decimal places before
        /// the server handles it.
        /// </summary>
        [DispId(1610809393)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal FormatQtyToReceive([In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyToReceive);
        
        /// <summary>
        /// MatrixAssociationId is required here and defaults to 0 in the class copy.
        /// </summary>
        [DispId(1610809394)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetItemBarCodeValue([In()] int InItemId, [In()] int MatrixAssociationId);
        
        /// <summary>
        /// The result is a VARIANT boxed into object, while GetDiscAccount just below returns an
        /// int. Unboxing this result straight to int throws InvalidCastException if the VARIANT
        /// holds another type, so test or convert it first.
        /// </summary>
        [DispId(1610809395)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPurchAccount([In()] int InItemId);
        
        [DispId(1610809396)]
        int GetDiscAccount([In()] int InItemId);
        
        [DispId(1610809397)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetItemId([In()] int InItemId);
        
        [DispId(1610809398)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetItemPrice([In()] int InItemId);
        
        [DispId(1610809400)]
        bool ItemInTransactions([In()] int InItemId);
        
        /// <summary>
        /// Returns an int count, while ItemInTransactions above returns a bool for the same item
        /// id.
        /// </summary>
        [DispId(1610809401)]
        int ItemInTransactionsCount([In()] int InItemId);
        
        /// <summary>
        /// Its parameters match GetUnitsSold, with the two dates required and the matrix id
        /// defaulted to 0 only in the class copy.
        /// </summary>
        [DispId(1610809402)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetUnisConsumed(
                        [In()] int InItemId, 
                        [In()] System.DateTime DateFrom, 
                        [In()] System.DateTime DateTo, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                        [In()] int ExMatrixAssociationId);
        
        /// <summary>
        /// TrxType is a plain int and ExSrcKeyVal a string here. AdjustAvgCost and AdjustLastCost
        /// are in/out bools: the caller's values go in and the server may change them, so read them
        /// after the call and pass them with ref.
        /// </summary>
        [DispId(1610809403)]
        void InvenDetAdjustCost(
                        [In()] int TrxType, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string ExSrcKeyVal, 
                        [In()] int ExDetId, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal Qty, 
                        [In()] bool Invoiced, 
                        [In(), Out()] ref bool AdjustAvgCost, 
                        [In(), Out()] ref bool AdjustLastCost);
        
        /// <summary>
        /// Takes the same five inputs as InvenDetAdjustCost but gives its answer as a bool return
        /// instead of through ref flags.
        /// </summary>
        [DispId(1610809404)]
        bool InvenDetAdjustAvgCost(
                        [In()] int TrxType, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string ExSrcKeyVal, 
                        [In()] int ExDetId, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal Qty, 
                        [In()] bool Invoiced);
        
        /// <summary>
        /// Here TrxType is TransactionTypeEnum and ExSrcKeyVal an int, unlike the two methods
        /// above. A caller holding the string key used there must convert it, for example with
        /// int.Parse, and an enum value must be cast to int to call the other two.
        /// </summary>
        [DispId(1610809405)]
        bool InvenDetAdjustLastCost(
                        [In()] SyraLia.TransactionTypeEnum TrxType, 
                        [In()] int ExSrcKeyVal, 
                        [In()] int ExDetId, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal Qty, 
                        [In()] bool Invoiced);
        
        /// <summary>
        /// Takes the same two ints as IsReceptionAdjustment but has no ExRecId output.
        /// </summary>
        [DispId(1610809406)]
        bool IsReceptionAdjustment2([In()] int ExSrcKeyVal, [In()] int ExDetId);
        
        /// <summary>
        /// ExRecId is an Optional in/out int; a caller that leaves it out or omits ref gets a
        /// compiler temporary and never sees what the server writes.
        /// </summary>
        [DispId(1610809407)]
        bool IsReceptionAdjustment(
                        [In()] int ExSrcKeyVal, 
                        [In()] int ExDetId, 
                        [In(), Out()] [Optional()] ref int ExRecId);
        
        /// <summary>
        /// Returns a VARIANT rather than a DateTime. A VARIANT holding a COM date arrives as a
        /// boxed DateTime, but nothing here guarantees that type, so check with is DateTime before
        /// unboxing.
        /// </summary>
        [DispId(1610809409)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPurcReqDate([In()] int ExPurcDetId);
        
        /// <summary>
        /// Section, Items and Error are all in/out: the server may replace the section or
        /// dictionary objects the caller passed, or write an error string, so pass variables with
        /// ref and read them after the call alongside the bool result.
        /// </summary>
        [DispId(1610809410)]
        bool IsValidAssembly(
                        [In()] int HeaderItemId, 
                        [In(), Out()] [MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection Section, 
                        [In(), Out()] [MarshalAs(UnmanagedType.Interface)] ref Scripting.Dictionary Items, 
                        [In(), Out()] [MarshalAs(UnmanagedType.BStr)] ref string Error);
        
        /// <summary>
        /// Returns a VBA.Collection wrapper whose items come back as VARIANTs boxed into object.
        /// VBA collections index from 1, so index 0 is not a valid item.
        /// </summary>
        [DispId(1610809411)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VBA.Collection GetInventoryGLAccounts();
        
        /// <summary>
        /// StartDate is Optional with the shared tick constant, but StartTrxType and StartSeqNo are
        /// required here; the class copy defaults them to ttConsolidation and 0, so
        /// FlagInventoryDirty(true) compiles only against the class.
        /// </summary>
        [DispId(1610809412)]
        void FlagInventoryDirty(
                        [In()] bool ClearRunningValues, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                        [In()] SyraLia.TransactionTypeEnum StartTrxType, 
                        [In()] int StartSeqNo);
        
        /// <summary>
        /// Same as FlagInventoryDirty with ExItemId and ExWarehouseId inserted after
        /// ClearRunningValues, so a positional call converted from that method must add the two ids
        /// before the date.
        /// </summary>
        [DispId(1610809413)]
        void FlagInventoryItemDirty(
                        [In()] bool ClearRunningValues, 
                        [In()] int ExItemId, 
                        [In()] int ExWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                        [In()] SyraLia.TransactionTypeEnum StartTrxType, 
                        [In()] int StartSeqNo);
        
        /// <summary>
        /// Extends FlagInventoryItemDirty with InTrxId as a final parameter, required here and
        /// defaulting to 0 in the class copy, so a call to the shorter method converts by appending
        /// one argument.
        /// </summary>
        [DispId(1610809414)]
        void FlagInventoryItemDirtyEx(
                        [In()] bool ClearRunningValues, 
                        [In()] int ExItemId, 
                        [In()] int ExWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                        [In()] SyraLia.TransactionTypeEnum StartTrxType, 
                        [In()] int StartSeqNo, 
                        [In()] int InTrxId);
        
        /// <summary>
        /// MatrixAssociationId is required here and defaults to 0 in the class copy.
        /// </summary>
        [DispId(1610809415)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetItemDesc([In()] int InItemId, [In()] int MatrixAssociationId);
        
        [DispId(1610809416)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMatrixAssociationCode([In()] int MatrixAssociationId);
        
        /// <summary>
        /// ItemQuantity defaults to 1, since the DecimalConstant has scale 0 and value 1. In this
        /// interface copy, Source and ExSrcKeyVal are declared [In, Out], as in the class copy, so
        /// the server's changes come back to the caller.
        /// </summary>
        [DispId(1610809417)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VBA.Collection GetFLCostItem(
                        [In()] int InItemId, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.Currency)] [DecimalConstant(0, 0, 0U, 0U, 1U)] decimal ItemQuantity, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int ExCurrencyId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                        [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string Source, 
                        [In(), Out()] [Optional()] ref int ExSrcKeyVal, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds, 
                        [In()] [Optional()] [DefaultParameterValue(false)] bool LastPurcPriceOnly, 
                        [In()] [Optional()] [DefaultParameterValue(true)] bool UseInventoryAtSessionDate, 
                        [In()] [Optional()] bool UseFIFOMethod, 
                        [In()] [Optional()] int ExWarehouseId);
        
        /// <summary>
        /// UseFIFOMethod is required in both copies; SeqNo is required here and defaults to 0 in
        /// the class copy. The recordset comes back as an interface wrapper with the same lifetime
        /// rules as GetKitComponents.
        /// </summary>
        [DispId(1610809418)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemInventoryDetail(
                        [In()] int ExItemId, 
                        [In()] bool UseFIFOMethod, 
                        [In()] [Optional()] [DefaultParameterValue(0)] int ExWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime AdjustmentDate, 
                        [In()] int SeqNo);
        
        /// <summary>
        /// Every parameter after EndDate is required here, while the class copy defaults them:
        /// LimitRemainQuantity 0.0000M, the three Limit ints 0, ProjectIds an empty string and
        /// UseInventoryAtSessionDate true. LimitType is a plain int, so nothing on the managed side
        /// restricts its value.
        /// </summary>
        [DispId(1610809419)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetNextCost(
                        [In()] int InItemId, 
                        [In()] int ExWarehouseId, 
                        [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                        [In()] [MarshalAs(UnmanagedType.Currency)] decimal LimitRemainQuantity, 
                        [In()] int LimitExSrcKeyVal, 
                        [In()] int LimitType, 
                        [In()] int LimitSeqNo, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds, 
                        [In()] bool UseInventoryAtSessionDate);
        
        /// <summary>
        /// The item id is in/out, so the server may overwrite the caller's variable; pass a copy if
        /// the original id must stay unchanged. The int result is separate from that written-back
        /// value.
        /// </summary>
        [DispId(1610809420)]
        int GetWarehouseWithHighestQty([In(), Out()] ref int InItemId);
        
        /// <summary>
        /// This and the two methods below take only an item id and return one CURRENCY value each,
        /// with no warehouse or date parameters.
        /// </summary>
        [DispId(1610809421)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetLastHighestWarehouseCost([In()] int InItemId);
        
        [DispId(1610809422)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAvgHighestWarehouseCost([In()] int InItemId);
        
        [DispId(1610809423)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetNextHighestWarehouseCost([In()] int InItemId);
        
        [DispId(1610809424)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWarehouseFullName([In()] int InWarehouseId);
        
        /// <summary>
        /// Both ids are required in both copies; unlike most cost methods nothing here has a
        /// default.
        /// </summary>
        [DispId(1610809425)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetHighestCost([In()] int InItemId, [In()] int ExWarehouseId);
        
        [DispId(1610809426)]
        bool IsMatrix([In()] int InItemId);
        
        /// <summary>
        /// Returns a plain int for the given item id, while IsMatrix above returns a bool for the
        /// same input.
        /// </summary>
        [DispId(1610809427)]
        int GetMatrixId([In()] int InItemId);
        
        /// <summary>
        /// Separator is required here; the class copy defaults it to " - ", so
        /// GetItemIdAndDescr1(itemId) only compiles against the class.
        /// </summary>
        [DispId(1610809428)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetItemIdAndDescr1([In()] int InItemId, [In()] [MarshalAs(UnmanagedType.BStr)] string Separator);
    }
    
    /// <summary>
    /// Shares CInventoryHelper's Guid, so a cast to either interface queries the same IID and
    /// succeeds or fails together. It adds no members; its CoClass attribute lets new
    /// _CInventoryHelper() compile into creation of CInventoryHelperClass followed by a cast to
    /// this interface. Changing either Guid makes the two interfaces query different IIDs.
    /// </summary>
    [ComImport()]
    [CoClass(typeof(CInventoryHelperClass))]
    [Guid("e85be4b2-e2d2-4d0f-bb0f-1a665fedd511")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public interface _CInventoryHelper : CInventoryHelper {
    }
    
    /// <summary>
    /// Its Guid is the class id used to create the COM object: new CInventoryHelperClass() asks COM
    /// to instantiate it, and a class that is not registered makes the constructor throw a
    /// COMException. ClassInterfaceType.None means no class interface is generated, so calls reach
    /// the server through the implemented interfaces. Each instance wraps one COM object that lives
    /// until the wrapper is collected or released.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("cc41aea3-86e3-4911-a1c8-6f58e572fd31")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class CInventoryHelperClass : _CInventoryHelper, CInventoryHelper {
        
        /// <summary>
        /// The = true default emits the same Optional and default-value metadata as the interface's
        /// attributes, so calls compile identically through either type.
        /// </summary>
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object GetInventValue(
                            [In()] int InItemId, 
                            [In()] bool UseInventoryAtSessionDate = true);
        
        /// <summary>
        /// Identical to the interface copy, including the in/out AdditionalCriterias, so both types
        /// accept the same short calls.
        /// </summary>
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetQtyInStockRange(
                            [In()] int InItemId, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int ExWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds, 
                            [In()] [Optional()] [DefaultParameterValue(false)] bool UseItemKitValue, 
                            [In()] [Optional()] [DefaultParameterValue(false)] bool IsKit, 
                            [In()] [Optional()] [DefaultParameterValue(false)] bool IncludeReplacements, 
                            [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string AdditionalCriterias, 
                            [In()] bool UseInventoryAtSessionDate = true, 
                            [In()] int MatrixAssociationId = 0);
        
        /// <summary>
        /// These two defaults exist only on the class: GetAvgCostRange(itemId) compiles here and
        /// sends true and 0, while the same call through CInventoryHelper fails to compile.
        /// </summary>
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetAvgCostRange(
                            [In()] int InItemId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, 
                            [In()] [Optional()] int QueryLimitExSrcKeyVal, 
                            [In()] bool UseInventoryAtSessionDate = true, 
                            [In()] int ExWarehouseId = 0);
        
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ItemIsKit([In()] int InItemId);
        
        [DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern SysaFen.CRecordset GetKitComponents([In()] int InItemId);
        
        /// <summary>
        /// The defaults on the last two parameters exist only in this copy; Source, ExSrcKeyVal and
        /// ExCurrencyId stay in/out as in the interface.
        /// </summary>
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetLastCost(
                            [In()] int InItemId, 
                            [In()] [Optional()] System.DateTime EndDate, 
                            [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string Source, 
                            [In(), Out()] [Optional()] ref int ExSrcKeyVal, 
                            [In(), Out()] [Optional()] [DefaultParameterValue(0)] ref int ExCurrencyId, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds, 
                            [In()] [Optional()] [DefaultParameterValue(false)] bool LastPurcPriceOnly, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, 
                            [In()] [Optional()] int QueryLimitExSrcKeyVal, 
                            [In()] bool UseInventoryAtSessionDate = true, 
                            [In()] int ExWarehouseId = 0);
        
        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetUnit([In()] int InItemId, [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor);
        
        [DispId(1610809358)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetStockUnit([In()] int InItemId);
        
        [DispId(1610809359)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetSaleUnit([In()] int InItemId);
        
        /// <summary>
        /// The class default of 0 for ExMatrixAssociationId lets callers through this type stop
        /// after ExPurcId.
        /// </summary>
        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.DateTime GetEtaToReceive(
                            [In()] int InItemId, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                            [In(), Out()] [Optional()] ref int ExPurcId, 
                            [In()] int ExMatrixAssociationId = 0);
        
        [DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetItemQtyToReceive(
                            [In()] int InItemId, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int ExWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                            [In()] int InSuppID = 0, 
                            [In()] bool UseInventoryAtSessionDate = true, 
                            [In()] int MatrixAssociationId = 0);
        
        /// <summary>
        /// MatrixAssociationId defaults to 0 only in this copy; the optional bool before it still
        /// sends false when omitted.
        /// </summary>
        [DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetItemQtyAvailableOnHand(
                            [In()] int InItemId, 
                            [In()] int InWarehouseId, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyRequested, 
                            [In()] SyraLia.InvoiceTypeEnum InvoiType, 
                            [In()] [Optional()] bool blnCountItemToReceiveHasAvailable, 
                            [In()] int MatrixAssociationId = 0);
        
        [DispId(1610809363)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetMissingQtyOnHand(
                            [In()] int InItemId, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyRequested, 
                            [In()] int InWarehouseId, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal PurchaseFactor, 
                            [In()] SyraLia.InvoiceTypeEnum InvoiType, 
                            [In()] int MatrixAssociationId = 0);
        
        /// <summary>
        /// The 0 default exists only here, so a one-argument call needs a reference typed as the
        /// class.
        /// </summary>
        [DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetOrdersLinkedToPOMissingQty(
                            [In()] int ExPurcDetId, 
                            [In()] int ExcludedExInvoiDetId = 0);
        
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetQtyToReceive(
                            [In()] int InItemId, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                            [In()] int InSuppID = 0, 
                            [In()] bool UseInventoryAtSessionDate = true, 
                            [In()] int MatrixAssociationId = 0);
        
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal CalculateQtyToReceiveOnCurrentRcsPosition(
                            [In(), Out()] [MarshalAs(UnmanagedType.Interface)] ref SysaFen.CRecordset rcsQtyToReceive, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo);
        
        /// <summary>
        /// Both trailing ids default to 0 here but are required through the interface.
        /// </summary>
        [DispId(1610809367)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetQtyToReceiveNotCompleted(
                            [In()] int InItemId, 
                            [In()] int InWarehouseId = 0, 
                            [In()] int InMatrixAssId = 0);
        
        [DispId(1610809368)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetReservedQtyByConfiguration(
                            [In()] int InItemId, 
                            [In()] int InWarehouseId = 0, 
                            [In()] int MatrixAssociationId = 0);
        
        [DispId(1610809369)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetReservedQty(
                            [In()] int InItemId, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                            [In()] bool UseInventoryAtSessionDate = true, 
                            [In()] int MatrixAssociationId = 0, 
                            [In()] bool UseReservedQtyOnOrder = false);
        
        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetQtyReceivedForPO(
                            [In()] int InDetLineId, 
                            [In()] [Optional()] [DefaultParameterValue(false)] bool IncludeExpected, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                            [In()] bool UseFacPurc = false);
        
        /// <summary>
        /// This default boxes a short, giving a two-byte integer VARIANT of -1, while the interface
        /// copy boxes an int; the server receives whichever the call was compiled against.
        /// </summary>
        [DispId(1610809371)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetLinkedInvoiceDetailSummaryForPO(
                            [In()] int PurcDetId, 
                            [In()] [Optional()] [DefaultParameterValue((short)(-1))] [MarshalAs(UnmanagedType.Struct)] object ExcludedInvoiceDetId, 
                            [In(), Out()] [Optional()] ref int InvoiDetCount);
        
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LinkInvoiceDetToPODet([In()] int InInvoiDetId, [In()] int ExPurcDetId);
        
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern SyraLia.POStatusEnum GetPOStatus([In()] int InPurcId);
        
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetPOStatus([In()] int InPurcId, [In()] SyraLia.POStatusEnum POStatus);
        
        [DispId(1610809375)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetQtyReceivedExpectedForPO(
                            [In()] int InDetLineId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateFrom, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime DateTo, 
                            [In()] bool UseFacPurc = false);
        
        /// <summary>
        /// InvoicePurcId and IgnoreInvoiceCreatedAfter default to 0 and false only in this copy.
        /// </summary>
        [DispId(1610809376)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetQtyInvoicedForReception(
                            [In()] int ReceptionPurcDetId, 
                            [In()] int InvoicePurcId = 0, 
                            [In()] bool IgnoreInvoiceCreatedAfter = false);
        
        [DispId(1610809377)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetItemQtyOrderedForPO([In()] int ExPurcDetId);
        
        [DispId(1610809378)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.DateTime GetInvoiceItemDeliveryDueDate(
                            [In()] int InInvoiDetId, 
                            [In(), Out()] [MarshalAs(UnmanagedType.Currency)] ref decimal QtyReceived);
        
        [DispId(1610809379)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInvoiceItemLinkedPoInfo(
                            [In()] int InInvoiDetId, 
                            [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string PurcId, 
                            [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.Currency)] ref decimal QtyReceived, 
                            [In(), Out()] [Optional()] ref System.DateTime DueDate);
        
        /// <summary>
        /// ExMatrixAssociationId defaults to 0 here, as in GetUnitsAssembled, GetSales and
        /// GetUnisConsumed below; the two dates stay required.
        /// </summary>
        [DispId(1610809380)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetUnitsSold(
                            [In()] int InItemId, 
                            [In()] System.DateTime DateFrom, 
                            [In()] System.DateTime DateTo, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                            [In()] int ExMatrixAssociationId = 0);
        
        [DispId(1610809381)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetUnitsAssembled(
                            [In()] int InItemId, 
                            [In()] System.DateTime DateFrom, 
                            [In()] System.DateTime DateTo, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                            [In()] int ExMatrixAssociationId = 0);
        
        [DispId(1610809382)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetSales(
                            [In()] int InItemId, 
                            [In()] System.DateTime DateFrom, 
                            [In()] System.DateTime DateTo, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                            [In()] int ExMatrixAssociationId = 0);
        
        /// <summary>
        /// The 0 default for ExMatrixAssociationId is class-only; StartDate still precedes EndDate.
        /// </summary>
        [DispId(1610809383)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetTotalUnitsSoldRange(
                            [In()] int InItemId, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                            [In()] int ExMatrixAssociationId = 0);
        
        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetTotalSupplierPurcQty([In()] int InItemId, [In()] int InSuppID);
        
        [DispId(1610809385)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetAvgSupplierDelay([In()] int InItemId, [In()] int InSuppID);
        
        /// <summary>
        /// IncludeAssembly defaults to false here but must be passed through the interface.
        /// </summary>
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetAvgMonthlyUsage(
                            [In()] int InItemId, 
                            [In()] System.DateTime SessionDate, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int InWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                            [In()] bool IncludeAssembly = false);
        
        [DispId(1610809387)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetAssemblyComponentsCost(
                            [In()] int InItemId, 
                            [In()] int CostCalculMeth, 
                            [In()] System.DateTime EndDate);
        
        [DispId(1610809389)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal CalculateAverageCost(
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal RunningAvgCost, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal RunningQty, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal CurrentQty, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal CurrentCost);
        
        /// <summary>
        /// The 0.0000M default is written with the four decimal places CURRENCY carries and equals
        /// zero; it exists only in the class copy.
        /// </summary>
        [DispId(1610809390)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal CalculateAndFormatQtyOnHand(
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyOnHand, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor = 0.0000M);
        
        [DispId(1610809391)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal CalculateAndFormatQtyReserved(
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyReserved, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor = 0.0000M);

        [DispId(1610809392)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal CalculateAndFormatQtyAvailable(
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyOnHand, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyReserved, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal SaleFactor = 0.0000M);
        
        [DispId(1610809393)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal FormatQtyToReceive([In()] [MarshalAs(UnmanagedType.Currency)] decimal QtyToReceive);
        
        [DispId(1610809394)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetItemBarCodeValue([In()] int InItemId, [In()] int MatrixAssociationId = 0);
        
        [DispId(1610809395)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object GetPurchAccount([In()] int InItemId);
        
        [DispId(1610809396)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetDiscAccount([In()] int InItemId);
        
        [DispId(1610809397)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetItemId([In()] int InItemId);
        
        [DispId(1610809398)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetItemPrice([In()] int InItemId);
        
        [DispId(1610809400)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ItemInTransactions([In()] int InItemId);
        
        [DispId(1610809401)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int ItemInTransactionsCount([In()] int InItemId);
        
        [DispId(1610809402)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetUnisConsumed(
                            [In()] int InItemId, 
                            [In()] System.DateTime DateFrom, 
                            [In()] System.DateTime DateTo, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, 
                            [In()] int ExMatrixAssociationId = 0);
        
        /// <summary>
        /// No defaults here either, so both ref flags must be supplied as variables whichever type
        /// the call goes through.
        /// </summary>
        [DispId(1610809403)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InvenDetAdjustCost(
                            [In()] int TrxType, 
                            [In()] [MarshalAs(UnmanagedType.BStr)] string ExSrcKeyVal, 
                            [In()] int ExDetId, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal Qty, 
                            [In()] bool Invoiced, 
                            [In(), Out()] ref bool AdjustAvgCost, 
                            [In(), Out()] ref bool AdjustLastCost);
        
        [DispId(1610809404)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool InvenDetAdjustAvgCost(
                            [In()] int TrxType, 
                            [In()] [MarshalAs(UnmanagedType.BStr)] string ExSrcKeyVal, 
                            [In()] int ExDetId, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal Qty, 
                            [In()] bool Invoiced);
        
        [DispId(1610809405)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool InvenDetAdjustLastCost(
                            [In()] SyraLia.TransactionTypeEnum TrxType, 
                            [In()] int ExSrcKeyVal, 
                            [In()] int ExDetId, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal Qty, 
                            [In()] bool Invoiced);
        
        [DispId(1610809406)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsReceptionAdjustment2([In()] int ExSrcKeyVal, [In()] int ExDetId);
        
        [DispId(1610809407)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsReceptionAdjustment(
                            [In()] int ExSrcKeyVal, 
                            [In()] int ExDetId, 
                            [In(), Out()] [Optional()] ref int ExRecId);
        
        [DispId(1610809409)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object GetPurcReqDate([In()] int ExPurcDetId);
        
        [DispId(1610809410)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsValidAssembly(
                            [In()] int HeaderItemId, 
                            [In(), Out()] [MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection Section, 
                            [In(), Out()] [MarshalAs(UnmanagedType.Interface)] ref Scripting.Dictionary Items, 
                            [In(), Out()] [MarshalAs(UnmanagedType.BStr)] ref string Error);
        
        [DispId(1610809411)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection GetInventoryGLAccounts();
        
        /// <summary>
        /// The ttConsolidation default is copied into each caller at compile time; changing it
        /// requires rebuilding callers to take effect.
        /// </summary>
        [DispId(1610809412)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void FlagInventoryDirty(
                            [In()] bool ClearRunningValues, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                            [In()] SyraLia.TransactionTypeEnum StartTrxType = SyraLia.TransactionTypeEnum.ttConsolidation, 
                            [In()] int StartSeqNo = 0);
        
        [DispId(1610809413)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void FlagInventoryItemDirty(
                            [In()] bool ClearRunningValues, 
                            [In()] int ExItemId, 
                            [In()] int ExWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                            [In()] SyraLia.TransactionTypeEnum StartTrxType = SyraLia.TransactionTypeEnum.ttConsolidation, 
                            [In()] int StartSeqNo = 0);
        
        [DispId(1610809414)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void FlagInventoryItemDirtyEx(
                            [In()] bool ClearRunningValues, 
                            [In()] int ExItemId, 
                            [In()] int ExWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime StartDate, 
                            [In()] SyraLia.TransactionTypeEnum StartTrxType = SyraLia.TransactionTypeEnum.ttConsolidation, 
                            [In()] int StartSeqNo = 0, 
                            [In()] int InTrxId = 0);
        
        [DispId(1610809415)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetItemDesc([In()] int InItemId, [In()] int MatrixAssociationId = 0);
        
        [DispId(1610809416)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetMatrixAssociationCode([In()] int MatrixAssociationId);
        
        /// <summary>
        /// UseFIFOMethod and ExWarehouseId are Optional with no value, so omitting them sends false
        /// and 0.
        /// </summary>
        [DispId(1610809417)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection GetFLCostItem(
                            [In()] int InItemId, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.Currency)] [DecimalConstant(0, 0, 0U, 0U, 1U)] decimal ItemQuantity, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int ExCurrencyId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                            [In(), Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string Source, 
                            [In(), Out()] [Optional()] ref int ExSrcKeyVal, 
                            [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds, 
                            [In()] [Optional()] [DefaultParameterValue(false)] bool LastPurcPriceOnly, 
                            [In()] [Optional()] [DefaultParameterValue(true)] bool UseInventoryAtSessionDate, 
                            [In()] [Optional()] bool UseFIFOMethod, 
                            [In()] [Optional()] int ExWarehouseId);
        
        [DispId(1610809418)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern SysaFen.CRecordset OpenItemInventoryDetail(
                            [In()] int ExItemId, 
                            [In()] bool UseFIFOMethod, 
                            [In()] [Optional()] [DefaultParameterValue(0)] int ExWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime AdjustmentDate, 
                            [In()] int SeqNo = 0);
        
        /// <summary>
        /// A call such as GetNextCost(itemId, warehouseId) through this class fills every later
        /// parameter from the defaults listed here and sends the shared tick constant for EndDate;
        /// through the interface it does not compile.
        /// </summary>
        [DispId(1610809419)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetNextCost(
                            [In()] int InItemId, 
                            [In()] int ExWarehouseId, 
                            [In()] [Optional()] [DateTimeConstant(599264352000000000)] System.DateTime EndDate, 
                            [In()] [MarshalAs(UnmanagedType.Currency)] decimal LimitRemainQuantity = 0.0000M, 
                            [In()] int LimitExSrcKeyVal = 0, 
                            [In()] int LimitType = 0, 
                            [In()] int LimitSeqNo = 0, 
                            [In()] [MarshalAs(UnmanagedType.BStr)] string ProjectIds = "", 
                            [In()] bool UseInventoryAtSessionDate = true);
        
        /// <summary>
        /// As in the interface, the item id is written back, so callers should pass a copy if they
        /// must keep the original value.
        /// </summary>
        [DispId(1610809420)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetWarehouseWithHighestQty([In(), Out()] ref int InItemId);
        
        [DispId(1610809421)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetLastHighestWarehouseCost([In()] int InItemId);
        
        [DispId(1610809422)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetAvgHighestWarehouseCost([In()] int InItemId);
        
        [DispId(1610809423)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetNextHighestWarehouseCost([In()] int InItemId);
        
        [DispId(1610809424)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetWarehouseFullName([In()] int InWarehouseId);
        
        [DispId(1610809425)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetHighestCost([In()] int InItemId, [In()] int ExWarehouseId);
        
        [DispId(1610809426)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsMatrix([In()] int InItemId);
        
        [DispId(1610809427)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetMatrixId([In()] int InItemId);
        
        /// <summary>
        /// The " - " default is compiled into callers that omit Separator; through the interface
        /// the separator must always be passed.
        /// </summary>
        [DispId(1610809428)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetItemIdAndDescr1(
                            [In()] int InItemId, 
                            [In()] [MarshalAs(UnmanagedType.BStr)] string Separator = " - ");
    }
}
