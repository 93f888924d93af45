#pragma warning disable 1591

namespace AlmeVan
{
    using System;
    
    
    /// <summary>
    /// ComImport means the runtime never implements this interface in managed code; it obtains it
    /// from a COM object by QueryInterface, with this GUID as the interface id, so the GUID must
    /// match the component's interface identifier exactly. The TypeLibType value is a sum of
    /// TypeLibTypeFlags: 16 FHidden + 64 FDual + 128 FNonExtensible + 4096 FDispatchable = 4304.
    /// With no InterfaceType attribute the default dual layout applies and vtable slots follow
    /// declaration order, so reordering, inserting or removing members shifts every later slot and
    /// breaks calls.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    [System.Runtime.InteropServices.GuidAttribute("5781812C-02F9-49CE-BFB9-32B9CC699E9F")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _CCustomerQueries
    {
        /// <summary>
        /// Every member carries a fixed DispId, which late-bound IDispatch callers use to reach it,
        /// and InternalCall, which tells the runtime the body comes from COM interop rather than
        /// IL. EndDate is optional; when it is omitted, the compiler passes the DateTime built from
        /// the tick constant in DateTimeConstant. That same constant is the default for every
        /// optional date in this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenInvoiBalanceAtDate(
            [System.Runtime.InteropServices.InAttribute()] int InInvoiID,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime EndDate);
        
        /// <summary>
        /// Both date bounds are optional and default independently to the same tick constant.
        /// Passing only DateFrom therefore leaves DateTo at that constant, not at DateFrom or the
        /// current time. ExCustId is a required in parameter passed by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHistoryList(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <summary>
        /// Same three-parameter shape as OpenCustHistoryList, with the next DispId. Callers select
        /// this one only by the member they call; the component method behind it decides what the
        /// returned recordset holds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHistoryWOHoldbackList(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <summary>
        /// ExProjId is a ref parameter marked In and Out. Its value is marshaled to the component,
        /// and whatever it holds when the call returns is copied back into the caller's variable.
        /// Code that reuses the variable afterwards must not assume it kept its input. Optional
        /// with DefaultParameterValue(0) records 0 as its default in metadata.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHistoryListProj(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] ref int ExProjId);
        
        /// <summary>
        /// Shares the customer-and-date-range shape of the other history lists. The recordset comes
        /// back as a COM interface held by a runtime callable wrapper. The wrapper keeps the COM
        /// object alive until it is collected or released with Marshal.ReleaseComObject.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHistoryList_wDeposits(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <summary>
        /// Same inputs as OpenCustHistoryList. Arguments reach the COM method positionally, so
        /// renaming these parameters affects only C# callers that use named arguments, not the
        /// component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHistoryListWithRemarks(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <summary>
        /// Another customer-and-date-range query. Its DispId is what late-bound callers resolve, so
        /// keep the number unchanged even if the managed member is renamed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustDepositHistoryList(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <summary>
        /// The parameter order differs from the history methods: the bool IncludePaidInvoices comes
        /// first, then the customer id, then one optional DateTo. The four string clauses default
        /// to empty strings and are passed as BSTRs with their text unchanged by the interop layer.
        /// The two trailing bools default to false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustAgingTransactions(
            [System.Runtime.InteropServices.InAttribute()] bool IncludePaidInvoices,
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string WhereClause = "",
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrderByClause = "",
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldListToSelect = "",
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string GroupByClause = "",
            [System.Runtime.InteropServices.InAttribute()] bool AtLeastOneRecordPerCurrency = false,
            [System.Runtime.InteropServices.InAttribute()] bool IncludeHoldback = false);
        
        /// <summary>
        /// Has the exact parameter list of OpenCustAgingTransactions, so a caller can switch
        /// between the two without changing arguments. They differ only in name and DispId, and so
        /// in which component method runs. C# writes optional defaults into each call site at
        /// compile time, so a changed default here takes effect only after callers are recompiled.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustAgingTransactionsDueDate(
            [System.Runtime.InteropServices.InAttribute()] bool IncludePaidInvoices,
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string WhereClause = "",
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrderByClause = "",
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldListToSelect = "",
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string GroupByClause = "",
            [System.Runtime.InteropServices.InAttribute()] bool AtLeastOneRecordPerCurrency = false,
            [System.Runtime.InteropServices.InAttribute()] bool IncludeHoldback = false);
        
        /// <summary>
        /// Neither parameter is optional. DateFrom has no DateTimeConstant default, so every caller
        /// must supply both the customer id and a date.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustPreviousBalanceInfo(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom);
        
        /// <summary>
        /// Same required pair as OpenCustPreviousBalanceInfo, routed to a separate component method
        /// by its own DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustPreviousBalanceInfoWOHoldback(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom);
        
        /// <summary>
        /// Project form of the previous-balance queries. Unlike the ref ExProjId in the history
        /// methods, this ExProjId is in-only and passed by value, so the caller's variable is never
        /// written back. All three parameters are required.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustProjPreviousBalanceInfo(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] int ExProjId,
            [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom);
        
        /// <summary>
        /// Mixes several kinds of optional parameter. InCustId and ExSegmentId use Optional with
        /// DefaultParameterValue(0), and DateTo uses the shared tick constant. GroupByClause is
        /// Optional with no recorded default value, unlike the empty-string default on the aging
        /// methods. ExProjId uses a C# default of 0. Because every parameter can be omitted, a call
        /// with no arguments compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustBalance(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ExSegmentId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string GroupByClause,
            [System.Runtime.InteropServices.InAttribute()] int ExProjId = 0);
        
        /// <summary>
        /// The customer and project ids come first and are required. DateTo is optional with the
        /// shared tick constant, and ExSegmentId defaults to 0. Callers must therefore supply the
        /// two ids positionally before any date.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustBalanceProj(
            [System.Runtime.InteropServices.InAttribute()] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] int ExProjId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] int ExSegmentId = 0);
        
        /// <summary>
        /// Same signature and parameter order as OpenCustBalanceProj, so arguments can be passed
        /// the same way. The member called alone chooses which component method runs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHoldbackBalanceProj(
            [System.Runtime.InteropServices.InAttribute()] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] int ExProjId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] int ExSegmentId = 0);
        
        /// <summary>
        /// Takes only a required customer id. No date or clause parameter exists, so the result
        /// cannot be narrowed from the managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustOpenCredits(
            [System.Runtime.InteropServices.InAttribute()] int InCustId);
        
        /// <summary>
        /// Keyed by a single required invoice id rather than a customer id. The result is marshaled
        /// with UnmanagedType.Interface, so the caller receives a managed wrapper typed as
        /// SysaFen.CRecordset.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenInvoiPaidAmntAll(
            [System.Runtime.InteropServices.InAttribute()] int InInvoiID);
        
        /// <summary>
        /// Takes the same single required invoice id as OpenInvoiPaidAmntAll. The two are separate
        /// COM methods with consecutive DispIds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenInvoiPaidAmntWithHoldbackAll(
            [System.Runtime.InteropServices.InAttribute()] int InInvoiID);
        
        /// <summary>
        /// The sole parameter, InPmtId, is required and passed by value. No date bound or filter
        /// can be given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustPmtUnappl(
            [System.Runtime.InteropServices.InAttribute()] int InPmtId);
        
        /// <summary>
        /// ExProjId is optional with a C# default of 0, so omitting it sends 0 to the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustLastPmt(
            [System.Runtime.InteropServices.InAttribute()] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] int ExProjId = 0);
        
        /// <summary>
        /// Same two-parameter shape as OpenCustLastPmt, with ExProjId again defaulting to 0 when
        /// omitted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustLastSale(
            [System.Runtime.InteropServices.InAttribute()] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] int ExProjId = 0);
        
        /// <summary>
        /// Returns text, not a recordset. The marshaler converts the BSTR result to a managed
        /// string and frees the native buffer. IgnoredFields defaults to an empty string, and the
        /// component sets the format of both input and output.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetAgingCustFieldsList(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string IgnoredFields = "");
        
        /// <summary>
        /// The only member with no parameters. Its BSTR return is marshaled to a managed string, as
        /// with GetAgingCustFieldsList.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetAgingCurrencyFieldsList();
        
        /// <summary>
        /// InCustId and DateTo are optional through interop attributes. ExProjId, ExSegmentId and
        /// GroupByClause use C# defaults of 0, 0 and an empty string. Every parameter can therefore
        /// be omitted. Because arguments bind by position, a caller who wants only a segment must
        /// name that argument or pass the earlier values explicitly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustCostByProject(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] int ExProjId = 0,
            [System.Runtime.InteropServices.InAttribute()] int ExSegmentId = 0,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string GroupByClause = "");
        
        /// <summary>
        /// Returns a recordset like the Open members, despite the Get prefix. WhereClause and
        /// OrderByClause record an empty-string default through DefaultParameterValue. Parameters
        /// is an optional VBA.Collection marshaled as an interface pointer, and
        /// IDispatchConstantAttribute marks its default as a dispatch constant rather than a plain
        /// value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809373)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset GetInvoiOutstanding(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string WhereClause,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrderByClause,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] VBA.Collection Parameters);
        
        /// <summary>
        /// Returns a BSTR marshaled to a managed string rather than a recordset. IncludeDateTo is
        /// the only input; it defaults to false and is marshaled as a COM boolean.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809374)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetSubInvoiAppAmntAll(
            [System.Runtime.InteropServices.InAttribute()] bool IncludeDateTo = false);
        
        /// <summary>
        /// Has the first four parameters of OpenCustBalance, in the same order and with the same
        /// optional markings, but no ExProjId. Callers can pass the same positional arguments to
        /// both for those four.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809375)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustDepositBalance(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ExSegmentId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string GroupByClause);
        
        /// <summary>
        /// Takes a required customer id and start date, like the other previous-balance queries.
        /// DateFrom has no default, so the caller must always provide it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustDepositPreviousBalanceInfo(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom);
        
        /// <summary>
        /// All three parameters can be omitted: InCustId defaults to 0, DateTo to the shared tick
        /// constant and ExSegmentId to 0. Unlike OpenCustBalance, it has no group-by or project
        /// argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809377)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHoldbackBalance(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int InCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] int ExSegmentId = 0);
        
        /// <summary>
        /// Uses the same ref ExProjId pattern as OpenCustHistoryListProj. The caller's variable is
        /// sent in, and afterwards it holds whatever value the component left in it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenCustHistoryHoldBackList(
            [System.Runtime.InteropServices.InAttribute()] int ExCustId,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] ref int ExProjId);
        
        /// <summary>
        /// Invoice-keyed member with the same two parameters as OpenInvoiBalanceAtDate. Here
        /// InInvoiID is also optional with a default of 0, so the method can be called with no
        /// arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809379)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenInvoiceHoldbackBalanceAtDate(
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int InInvoiID,
            [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime EndDate);
    }
}

#pragma warning restore 1591
