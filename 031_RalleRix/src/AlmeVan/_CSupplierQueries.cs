/*
 * Declares the supplier query methods of a COM object; most open and return a SysaFen.CRecordset
 * interface pointer for a supplier, project, purchase or payment id, and two return field lists as
 * strings. Every method has no managed body: MethodImpl InternalCall with Runtime code type makes
 * the runtime route each call through COM interop to the object. Strings cross as BSTRs. Optional
 * dates default to one fixed tick constant, and optional strings default to empty, so callers can
 * omit trailing filters. The calls are independent, with no required order between them.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    /// <summary>
    /// The GUID is the interface identity the COM object is queried for. A cast fails if the object
    /// does not implement it.
    /// </summary>
    [ComImport, Guid("497465E8-C9C6-5FF6-9FE6-A2279EC46AE7"), TypeLibType(4304)]
    public interface _CSupplierQueries
    {
        /// <summary>
        /// If both dates are omitted, DateFrom and DateTo receive the same constant, so the range
        /// collapses to one identical value on both ends.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppHistoryList([In] int ExSuppId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo);
        /// <summary>
        /// This has the same date handling as OpenSuppHistoryList, but it is keyed by project id
        /// instead of supplier id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppHistoryListProj([In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo);
        /// <summary>
        /// WhereClause, OrderByClause, FieldListToSelect and GroupByClause pass through as BSTR
        /// text and default to empty. IncludeHoldback is [Optional] with no DefaultParameterValue,
        /// so C# supplies default(bool), false, when it is left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppAgingTransactions([In] bool IncludeSuppPaidInvoices, [In] int ExSuppId, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string WhereClause, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string OrderByClause, [Optional, DefaultParameterValue(false), In] bool AtLeastOneRecordPerCurrency, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string FieldListToSelect, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string GroupByClause, [Optional, In] bool IncludeHoldback);
        /// <summary>
        /// This takes the same parameters and defaults as OpenSuppAgingTransactions, under its own
        /// DispId. Omitting IncludeHoldback likewise passes false.
        /// </summary>
        [DispId(0x60050005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppAgingTransactionsDueDate([In] bool IncludeSuppPaidInvoices, [In] int ExSuppId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [Optional, DefaultParameterValue(""), In, MarshalAs(UnmanagedType.BStr)] string WhereClause, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string OrderByClause, [In, Optional, DefaultParameterValue(false)] bool AtLeastOneRecordPerCurrency, [DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), Optional, In] string FieldListToSelect, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string GroupByClause, [Optional, In] bool IncludeHoldback);
        /// <summary>
        /// StripRecordList is optional with no DefaultParameterValue, so an omitted argument is
        /// filled with the string type's default rather than an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppOpenRec([In] int InSuppID, [Optional, In, MarshalAs(UnmanagedType.BStr)] string StripRecordList);
        [DispId(0x6005000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppOpenPurcOrd([In] int InSuppID, [In, MarshalAs(UnmanagedType.BStr), Optional] string StripRecordList);
        /// <summary>
        /// When PurcType is omitted, C# passes default(SyraLia.PurchaseTypeEnum), the enum's zero
        /// value.
        /// </summary>
        [DispId(0x6005000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppPurcOpenExpectedRec([In] int InSuppID, [Optional, In] SyraLia.PurchaseTypeEnum PurcType);
        /// <summary>
        /// Both arguments are required here; no date default applies.
        /// </summary>
        [DispId(0x6005000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppPreviousBalanceInfo([In] int ExSuppId, [In] DateTime DateFrom);
        /// <summary>
        /// Criterias is ref with [In, Out], so the callee can overwrite the caller's string.
        /// Because this is a ComImport interface, C# lets callers drop ref or omit the argument,
        /// and then the callee's write goes to a temporary and is lost.
        /// </summary>
        [DispId(0x6005000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppProjPreviousBalanceInfo([In] int ExSuppId, [In] DateTime DateFrom, [Out, In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string Criterias);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6005000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenPurcBalanceAtDate([In] int InPurcId, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime EndDate);
        /// <summary>
        /// All four parameters are optional. Omitting InSuppID and ExSegmentId passes 0, and an
        /// omitted GroupByClause gets the string type's default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6005000f)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppBalance([Optional, In, DefaultParameterValue(0)] int InSuppID, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo, [Optional, DefaultParameterValue(0), In] int ExSegmentId, [In, MarshalAs(UnmanagedType.BStr), Optional] string GroupByClause);
        /// <summary>
        /// ExSegmentId uses C# default syntax (= 0), which compiles to the same optional metadata
        /// as the DefaultParameterValue form.
        /// </summary>
        [DispId(0x60050010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppBalanceProj([In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        [DispId(0x60050011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppHoldbackBalanceProj([In] int ExProjId, [In] int ExSegmentId = 0);
        /// <summary>
        /// This takes only a supplier id.
        /// </summary>
        [DispId(0x60050012), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppOpenCredits([In] int InSuppID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050013)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppLastPurc([In] int InSuppID);
        [DispId(0x60050014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppLastPmt([In] int InSuppID);
        [DispId(0x60050015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenUnappliedPayment([In] int InPmtId);
        [DispId(0x60050016), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppExpectedPurcOrd([In] int InSuppID);
        /// <summary>
        /// Returns a BSTR field list. IgnoredFields defaults to empty when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050017)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAgingSuppFieldsList([In, MarshalAs(UnmanagedType.BStr)] string IgnoredFields = "");
        /// <summary>
        /// Takes no arguments and returns a BSTR field list.
        /// </summary>
        [DispId(0x60050018), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAgingCurrencyFieldsList();
        /// <summary>
        /// Every parameter can be omitted: ids default to 0, DateTo to the shared tick constant,
        /// and GroupByClause to empty.
        /// </summary>
        [DispId(0x60050019), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppCostByProject([Optional, DefaultParameterValue(0), In] int InSuppID, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo, [In] int ExProjId = 0, [In] int ExSegmentId = 0, [MarshalAs(UnmanagedType.BStr), In] string GroupByClause = "");
        [DispId(0x6005001a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppHoldbackBalance([Optional, In, DefaultParameterValue(0)] int InSuppID, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo, [In] int ExSegmentId = 0);
        /// <summary>
        /// ExProjId is an optional ref int with default 0. Callers may omit ref on this ComImport
        /// interface, and any value the callee writes back is then discarded.
        /// </summary>
        [DispId(0x6005001b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppHoldBackHistoryList([In] int ExSuppId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [Out, Optional, DefaultParameterValue(0), In] ref int ExProjId);
        /// <summary>
        /// The dates here are required, while ExProjId is optional and defaults to 0.
        /// </summary>
        [DispId(0x6005001c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CRecordset OpenSuppHoldBackPreviousBalanceInfo([In] int ExSuppId, [In] DateTime DateFrom, [In] int ExProjId = 0);
    }
}
