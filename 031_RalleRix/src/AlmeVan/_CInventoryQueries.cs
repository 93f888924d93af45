/*
 * Declares a COM interface through which managed code calls query methods on an external
 * component, each taking item, warehouse, date and similar filter arguments and returning a live
 * COM object (a SysaFen.CRecordset, or a VBA.Collection for one method) that the caller reads
 * afterwards. No managed state or logic lives here. The runtime builds every call from the
 * declaration alone, so signatures, marshaling attributes and member order must match the
 * component's type library exactly.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
 
namespace AlmeVan
{
    /// <summary>
    /// ComImport with this Guid binds the interface to an existing COM interface ID. TypeLibType
    /// 4304 combines the dispatchable, dual, non-extensible and hidden flags, so calls can go
    /// through the vtable or through IDispatch using the DispIds below. Vtable slots follow
    /// declaration order, so inserting, removing or reordering members shifts every later slot and
    /// routes calls to the wrong native method.
    /// </summary>
    [ComImport]
    [Guid("D4F27A1C-A013-49FC-AACC-241DCBBC2661")]
    [TypeLibType(4304)]
    public interface _CInventoryQueries
    {
        /// <summary>
        /// InternalCall means there is no managed body and the runtime forwards the call to the COM
        /// object. Every optional date parameter in this interface carries the same
        /// DateTimeConstant, so a C# caller who omits DateFrom or DateTo passes that fixed value
        /// rather than DateTime.MinValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQtyOnHand([In] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExMatrixAssociationId = 0);
        /// <summary>
        /// ExItemId is marked Optional with no DefaultParameterValue, so a C# caller may omit it
        /// and then passes 0, the default for int. SelectListFields crosses as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQtyReserved([In, Optional] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, MarshalAs(UnmanagedType.BStr)] string SelectListFields = "", [In] bool SortResult = true, [In] int ExMatrixAssociationId = 0);
        /// <summary>
        /// ExSuppId is an in/out reference, so the component may overwrite the caller's variable.
        /// Because the interface is ComImport, C# also lets callers omit the ref keyword. In that
        /// case a temporary is passed and any value written back is discarded.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQtyToRec([In, Optional, DefaultParameterValue((int) 0)] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Out, Optional, DefaultParameterValue((int) 0)] ref int ExSuppId, [In] bool ShowOnlyOutstandingItems = false, [In] bool ShowOutstandingItems = false, [In] int ExMatrixAssociationId = 0);
        /// <summary>
        /// InItemId is required, and the two trailing ids default to 0 through ordinary C# defaults
        /// rather than DefaultParameterValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQtyToRecNotCompleted([In] int InItemId, [In] int InWarehouseId = 0, [In] int ExMatrixAssociationId = 0);
        /// <summary>
        /// Only ExItemId is required; warehouse 0 and the shared date constant fill the rest when
        /// omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemTrxDetail([In] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        /// <summary>
        /// Unlike its units counterpart below, this method takes no warehouse or supplier filter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemPurchasedAmounts([In] int ExItemId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemPurchasedUnits([In] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DefaultParameterValue((int) 0)] int ExSuppId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        /// <summary>
        /// AdditionalCriterias is a BSTR marked Optional without a default value, while
        /// ExMatrixAssociationId uses a C# default of 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemSoldUnits([In, Optional, DefaultParameterValue((int) 0)] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000a)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemSoldAmounts([In, Optional, DefaultParameterValue((int) 0)] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);
        /// <summary>
        /// Omitted optional ints such as QueryLimitExSrcKeyVal arrive as 0, and LastPurcPriceOnly
        /// defaults to false. ExWarehouseId comes last, after the optional parameters, so named
        /// arguments are the practical way to set it alone.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000b)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemLastCost([In, Optional, DefaultParameterValue((int) 0)] int InItemId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime EndDate, [In, Optional, DefaultParameterValue((int) 0)] int ExCurrencyId, [In, Optional, MarshalAs(UnmanagedType.BStr)] string InProjIds, [In, Optional, DefaultParameterValue(false)] bool LastPurcPriceOnly, [In, Optional, MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, [In, Optional] int QueryLimitExSrcKeyVal, [In] int ExWarehouseId = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemLastPurc([In] int InItemId);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemLastSale([In] int InItemId);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemTotalTrx([In] int InItemId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        /// <summary>
        /// The parameter name InWharehouseId is spelled as shown, which matters for named
        /// arguments. InvoiType defaults to SyraLia.InvoiceTypeEnum.itOrder when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000f)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemSumInvoiced([In] int InItemId, [In] int InWharehouseId = 0, [In] int MatrixAssociationId = 0, [In] int InInvoiIdToIgnore = 0, [In] SyraLia.InvoiceTypeEnum InvoiType = SyraLia.InvoiceTypeEnum.itOrder);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030010)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemAvgCost([In] int InItemId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, MarshalAs(UnmanagedType.BStr)] string QueryLimitSource, [In, Optional] int QueryLimitExSrcKeyVal, [In] int ExWarehouseId = 0);
        /// <summary>
        /// InProjIds, AdditionalCriterias and MatrixAssociationId are all passed by reference, so
        /// the component may rewrite the two strings and the id in the caller's variables.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030011)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQtyStockProj([In, Optional, DefaultParameterValue((int) 0)] int InItemId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string InProjIds, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string AdditionalCriterias, [In, Out, Optional, DefaultParameterValue((int) 0)] ref int MatrixAssociationId);
        /// <summary>
        /// UseItemKitValue and IsKit both default to false through DefaultParameterValue.
        /// MatrixAssociationId uses a plain C# default of 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030012)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQtyStock([In, Optional, DefaultParameterValue((int) 0)] int InItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, DefaultParameterValue(false)] bool UseItemKitValue, [In, Optional, DefaultParameterValue(false)] bool IsKit, [In, Optional, MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int MatrixAssociationId = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030013)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemConsumedUnits([In, Optional, DefaultParameterValue((int) 0)] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030014)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemAssembledUnits([In, Optional, DefaultParameterValue((int) 0)] int ExItemId, [In, Optional, DefaultParameterValue((int) 0)] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias, [In] int ExMatrixAssociationId = 0);
        /// <summary>
        /// ToDate is optional here and falls back to the shared date constant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030017)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemLastInventoryTransactionId([In] int ExItemId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime ToDate);
        /// <summary>
        /// Unlike the previous method, every argument here is required, including ToDate and
        /// ExWarehouseId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030018)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemLastInventoryTrxId([In] int ExItemId, [In] DateTime ToDate, [In] int ExWarehouseId);
        /// <summary>
        /// Same parameter list as the next method. The two are told apart only by name and DispId,
        /// so swapping their order would change which vtable slot each name calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030019)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQuantityOnHandBySegmentProject([In] int ExItemId, [In] DateTime DateLimit, [In] int TypeLimit, [In] int SeqLimit, [In] int TrxIdLimit);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003001a)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenQuantityOnHandBySegment([In] int ExItemId, [In] DateTime DateLimit, [In] int TypeLimit, [In] int SeqLimit, [In] int TrxIdLimit);
        /// <summary>
        /// This is the only method returning a VBA.Collection instead of a recordset. ItemQuantity
        /// crosses as an OLE CURRENCY, a 64-bit integer scaled by 10,000, so only four decimal
        /// places survive and values beyond that type's range cannot be marshaled. Its
        /// DecimalConstant encodes a default of 1. InItemId is in/out, so the caller's variable may
        /// change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003001c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VBA.Collection OpenItemFLCost([In, Out] ref int InItemId, [In, Optional, MarshalAs(UnmanagedType.Currency), DecimalConstant((byte) 0, (byte) 0, 0u, 0u, 1u)] decimal ItemQuantity, [In, Optional, DefaultParameterValue((short) 0)] short ItemType, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime EndDate, [In] bool UseFIFOMethod = true, [In] int ExWarehouseId = 0);
        /// <summary>
        /// LimitRemainQuantity also crosses as CURRENCY, with a default of 0.0000M written to that
        /// four-place scale. UseInventoryAtSessionDate defaults to true, while StartDate and
        /// EndDate use the shared date constant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003001d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenItemNextCost([In] int InItemId, [In] int ExWarehouseId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime StartDate, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime EndDate, [In, MarshalAs(UnmanagedType.Currency)] decimal LimitRemainQuantity = 0.0000M, [In] int LimitExSrcKeyVal = 0, [In] int LimitType = 0, [In] int LimitSeqNo = 0, [In, MarshalAs(UnmanagedType.BStr)] string InProjectIds = "", [In] bool UseInventoryAtSessionDate = true);
    }
}
