/*
 * Declares a hidden, dual COM interface that the runtime binds to an existing COM object by its
 * Guid, so it has no managed implementation. Each method passes account, project or currency ids,
 * date ranges, enum selectors and criteria strings across to COM and returns a CRecordset
 * interface from the `SysaFen` namespace. The methods share no state and need no call order beyond
 * what the COM object itself imposes.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SysaFen;

namespace AlmeVan
{
    /// <summary>
    /// The Guid must match the COM interface being imported. The interface is marked dual, so
    /// declaration order fixes the vtable slot of each method: inserting, removing or reordering
    /// members would route calls to the wrong slot.
    /// </summary>
    [ComImport]
    [Guid("D58E7450-B46D-403C-BC31-5B714634D94E")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface _CGeneralLedgerQueries
    {
        /// <summary>
        /// InternalCall on a ComImport interface means the call is forwarded to the COM object. The
        /// result is marshalled as an interface pointer, so the caller receives a runtime wrapper
        /// around the COM recordset.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctHistory([In] bool CieIsForeignCurrencyUsed, [In] int CieHomeCurrencyId, [In] int ExAcctId, [In] int ExAcctCurrencyId, [In] DateTime DateFrom, [In] DateTime DateTo);

        /// <summary>
        /// Takes the same six parameters, in the same order, as the method above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctHistoryForwardBalance([In] bool CieIsForeignCurrencyUsed, [In] int CieHomeCurrencyId, [In] int ExAcctId, [In] int ExAcctCurrencyId, [In] DateTime DateFrom, [In] DateTime DateTo);

        /// <summary>
        /// Extends the same six parameters with an AcctHistoryTrxTypeEnum selector appended last.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctHistoryDebitsCredits([In] bool CieIsForeignCurrencyUsed, [In] int CieHomeCurrencyId, [In] int ExAcctId, [In] int ExAcctCurrencyId, [In] DateTime DateFrom, [In] DateTime DateTo, [In] AcctHistoryTrxTypeEnum WhichReportType);

        /// <summary>
        /// The C# default of true on IncludeGLInventoryEntries lets managed callers omit it, in
        /// which case true is sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenProjectHistory([In] bool CieIsForeignCurrencyUsed, [In] int CieHomeCurrencyId, [In] int ExProjId, [In] DateTime DateFrom, [In] DateTime DateTo, [In] ProjectHistoryTypeEnum WhichProjectType, [In] bool IncludeGLInventoryEntries = true);

        /// <summary>
        /// Matches the parameter list of OpenProjectHistory exactly, including the trailing
        /// optional flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenProjHistoryForwardBalance([In] bool CieIsForeignCurrencyUsed, [In] int CieHomeCurrencyId, [In] int ExProjId, [In] DateTime DateFrom, [In] DateTime DateTo, [In] ProjectHistoryTypeEnum WhichProjectType, [In] bool IncludeGLInventoryEntries = true);

        /// <summary>
        /// The AcctHistoryTrxTypeEnum selector comes before ProjectHistoryTypeEnum here, so
        /// positional callers must keep that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenProjHistoryDebitsCredits([In] bool CieIsForeignCurrencyUsed, [In] int CieHomeCurrencyId, [In] int ExProjId, [In] DateTime DateFrom, [In] DateTime DateTo, [In] AcctHistoryTrxTypeEnum WhichReportType, [In] ProjectHistoryTypeEnum WhichProjectType, [In] bool IncludeGLInventoryEntries = true);

        /// <summary>
        /// Every parameter is optional. ExAcctId defaults to 0, and both dates default to the same
        /// DateTimeConstant tick value. The two strings are marshalled as BSTRs and have no
        /// declared default value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctBalanceRange([In][Optional][DefaultParameterValue(0)] int ExAcctId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string InProjIds, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);

        /// <summary>
        /// Uses the same five optional parameters and defaults as OpenGLAcctBalanceRange.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctBalanceRangeTotRemittence([In][Optional][DefaultParameterValue(0)] int ExAcctId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string InProjIds, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);

        /// <summary>
        /// Uses the same parameter shape and defaults as the other balance-range methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctBalanceRangeTotRemittenceGJTrx([In][Optional][DefaultParameterValue(0)] int ExAcctId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string InProjIds, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);

        /// <summary>
        /// Uses the same parameter shape as the other balance-range methods; only the DispId and
        /// vtable slot differ.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctBalanceRangePayroll([In][Optional][DefaultParameterValue(0)] int ExAcctId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string InProjIds, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);

        /// <summary>
        /// Uses the same five optional parameters as the balance-range methods above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctBalanceRangeGJTrx([In][Optional][DefaultParameterValue(0)] int ExAcctId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In][Optional][MarshalAs(UnmanagedType.BStr)] string InProjIds, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);

        /// <summary>
        /// Unlike the other range methods, the currency id and both dates are required and come
        /// first. ExAcctId, defaulting to 0, follows them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenGLAcctForeignBalanceRange([In] int ExCurrencyId, [In] DateTime DateFrom, [In] DateTime DateTo, [In][Optional][DefaultParameterValue(0)] int ExAcctId, [In][Optional][MarshalAs(UnmanagedType.BStr)] string InProjIds, [In][Optional][MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);

        /// <summary>
        /// Both dates are optional and share the tick constant used by the balance-range defaults.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenCurrentEarnRange([In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo);

        /// <summary>
        /// Both parameters are required, and ChqNo is converted to a BSTR for the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809360)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenAllIssuedChecks([In][MarshalAs(UnmanagedType.BStr)] string ChqNo, [In] int GLAcctID);
    }
}
