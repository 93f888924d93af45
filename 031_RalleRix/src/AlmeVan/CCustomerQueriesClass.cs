/*
 * Exposes a COM coclass to .NET as a set of query calls, each returning either a
 * SysaFen.CRecordset or a BStr string produced by the COM component. Every method is declared
 * extern with InternalCall, so no managed body runs; the runtime forwards each call to the COM
 * object created for the class GUID, and the DispId picks the dispatch member that answers. The
 * class declares no fields, so any state kept between calls lives in the COM object, not here.
 * Arguments go in as ints, DateTimes, bools and BStr strings; omitted optional ones take the
 * defaults declared in their attributes.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    /// <summary>
    /// ComImport with this Guid makes new CCustomerQueriesClass() create the COM object registered
    /// under that CLSID, and ClassInterfaceType.None means no class interface is generated, so
    /// clients reach these methods through _CCustomerQueries or CCustomerQueries.
    /// </summary>
    [ComImport, Guid("04B17BC8-9D6B-4D12-9FAA-F2FD1D3ADC73"), ClassInterface(ClassInterfaceType.None)]
    public class CCustomerQueriesClass : _CCustomerQueries, CCustomerQueries
    {
        /// <summary>
        /// The returned COM interface pointer is wrapped as a SysaFen.CRecordset. Here InInvoiID is
        /// required, and a caller that omits EndDate gets the value fixed by DateTimeConstant
        /// rather than default(DateTime).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenInvoiBalanceAtDate([In] int InInvoiID, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime EndDate);
        /// <summary>
        /// Both DateFrom and DateTo are optional and fall back to the same DateTimeConstant tick
        /// value when left out, so a call with only ExCustId sends that fixed value for both
        /// bounds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHistoryList([In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        /// <summary>
        /// Takes the same arguments as OpenCustHistoryList but is answered by a different DispId,
        /// so a change to one signature does not carry over to the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHistoryWOHoldbackList([In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        /// <summary>
        /// ExProjId is marked In and Out and passed by ref, so the COM side can write a value back
        /// into the caller's variable. Callers must pass a variable with ref, which starts at 0
        /// when the optional argument is omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHistoryListProj([In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Out, Optional, DefaultParameterValue(0)] ref int ExProjId);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHistoryList_wDeposits([In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHistoryListWithRemarks([In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010008)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustDepositHistoryList([In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        /// <summary>
        /// The four clause strings are sent as BSTRs and default to "", and both trailing bools
        /// default to false. IncludePaidInvoices and ExCustId come first and have no defaults, so
        /// every call must supply them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustAgingTransactions([In] bool IncludePaidInvoices, [In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, MarshalAs(UnmanagedType.BStr)] string WhereClause = "", [In, MarshalAs(UnmanagedType.BStr)] string OrderByClause = "", [In, MarshalAs(UnmanagedType.BStr)] string FieldListToSelect = "", [In, MarshalAs(UnmanagedType.BStr)] string GroupByClause = "", [In] bool AtLeastOneRecordPerCurrency = false, [In] bool IncludeHoldback = false);
        /// <summary>
        /// Has the same parameter list and defaults as OpenCustAgingTransactions and differs only
        /// in DispId. Keep the two signatures in step if either one changes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001000A)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustAgingTransactionsDueDate([In] bool IncludePaidInvoices, [In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, MarshalAs(UnmanagedType.BStr)] string WhereClause = "", [In, MarshalAs(UnmanagedType.BStr)] string OrderByClause = "", [In, MarshalAs(UnmanagedType.BStr)] string FieldListToSelect = "", [In, MarshalAs(UnmanagedType.BStr)] string GroupByClause = "", [In] bool AtLeastOneRecordPerCurrency = false, [In] bool IncludeHoldback = false);
        /// <summary>
        /// Unlike the history list queries, DateFrom has no Optional or DateTimeConstant attribute
        /// here, so callers must always supply both ExCustId and DateFrom.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001000E)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustPreviousBalanceInfo([In] int ExCustId, [In] DateTime DateFrom);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001000F)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustPreviousBalanceInfoWOHoldback([In] int ExCustId, [In] DateTime DateFrom);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010010)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustProjPreviousBalanceInfo([In] int ExCustId, [In] int ExProjId, [In] DateTime DateFrom);
        /// <summary>
        /// All parameters can be omitted: InCustId and ExSegmentId default to 0, DateTo to the
        /// DateTimeConstant value, and ExProjId to 0. GroupByClause is Optional but has no
        /// DefaultParameterValue, unlike the "" defaults on the aging queries.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010011)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustBalance([In, Optional, DefaultParameterValue(0)] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, DefaultParameterValue(0)] int ExSegmentId, [In, Optional, MarshalAs(UnmanagedType.BStr)] string GroupByClause, [In] int ExProjId = 0);
        /// <summary>
        /// InCustId and ExProjId are both required here, whereas OpenCustBalance takes the project
        /// as an optional trailing argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010012)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustBalanceProj([In] int InCustId, [In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010013)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHoldbackBalanceProj([In] int InCustId, [In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        /// <summary>
        /// Takes only InCustId, which has no default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010014)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustOpenCredits([In] int InCustId);
        /// <summary>
        /// The paid-amount query takes only InInvoiID; OpenInvoiPaidAmntWithHoldbackAll below takes
        /// the same argument under another DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010015)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenInvoiPaidAmntAll([In] int InInvoiID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010016)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenInvoiPaidAmntWithHoldbackAll([In] int InInvoiID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010017)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustPmtUnappl([In] int InPmtId);
        /// <summary>
        /// ExProjId defaults to 0, the same default as in OpenCustLastSale, so both can be called
        /// with just InCustId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010018)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustLastPmt([In] int InCustId, [In] int ExProjId = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010019)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustLastSale([In] int InCustId, [In] int ExProjId = 0);
        /// <summary>
        /// Returns a BSTR string rather than a recordset; IgnoredFields defaults to "" when
        /// omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001001A)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAgingCustFieldsList([In, MarshalAs(UnmanagedType.BStr)] string IgnoredFields = "");
        /// <summary>
        /// Takes no arguments and returns a BSTR string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001001B)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAgingCurrencyFieldsList();
        /// <summary>
        /// Every argument is optional: the ints default to 0, DateTo to the DateTimeConstant value
        /// and GroupByClause to "".
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001001C)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustCostByProject([In, Optional, DefaultParameterValue(0)] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExProjId = 0, [In] int ExSegmentId = 0, [In, MarshalAs(UnmanagedType.BStr)] string GroupByClause = "");
        /// <summary>
        /// WhereClause and OrderByClause default to "" through DefaultParameterValue. Parameters is
        /// marshalled as a COM interface, and IDispatchConstant marks its default as an IDispatch
        /// constant when it is omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001001D)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset GetInvoiOutstanding([In, Optional, DefaultParameterValue(0)] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string WhereClause, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string OrderByClause, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] VBA.Collection Parameters);
        /// <summary>
        /// Returns a BSTR string; IncludeDateTo defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001001E)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSubInvoiAppAmntAll([In] bool IncludeDateTo = false);
        /// <summary>
        /// Follows the same optional pattern as OpenCustBalance, including a GroupByClause with no
        /// DefaultParameterValue, but it has no ExProjId argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001001F)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustDepositBalance([In, Optional, DefaultParameterValue(0)] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Optional, DefaultParameterValue(0)] int ExSegmentId, [In, Optional, MarshalAs(UnmanagedType.BStr)] string GroupByClause);
        /// <summary>
        /// DateFrom is required, as in the other previous-balance queries.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010020)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustDepositPreviousBalanceInfo([In] int ExCustId, [In] DateTime DateFrom);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010021)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHoldbackBalance([In, Optional, DefaultParameterValue(0)] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        /// <summary>
        /// Like OpenCustHistoryListProj, ExProjId is passed by ref with In and Out, so the caller's
        /// variable may be updated by the COM call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010022)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCustHistoryHoldBackList([In] int ExCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, Out, Optional, DefaultParameterValue(0)] ref int ExProjId);
        /// <summary>
        /// Unlike OpenInvoiBalanceAtDate, InInvoiID is optional here and defaults to 0, so this
        /// method can be called with no arguments at all.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010023)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenInvoiceHoldbackBalanceAtDate([In, Optional, DefaultParameterValue(0)] int InInvoiID, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime EndDate);
    }
}
