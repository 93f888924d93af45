/*
 * Declares a managed binding to an unmanaged COM class that runs general ledger and project
 * queries, and each query returns its result as a SysaFen.CRecordset. The methods fall into
 * groups. Account history and project history each come in three variants: plain history, forward
 * balance, and debits and credits. The latter take a report-type enum, and the project variants
 * also take a project-type enum. A set of balance-range methods share one optional parameter list:
 * an account id, two dates, and project-id and criteria strings. Foreign-currency balance,
 * current-earnings range and issued-check queries complete the set. No managed state is held here,
 * and every call passes straight through to the COM object.
 */
namespace AlmeVan {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport together with the GUID means that constructing this class asks COM to create the
    /// registered class with that CLSID, rather than running managed code. ClassInterfaceType.None
    /// means no class interface is generated, so callers reach the members through the two
    /// implemented interfaces. Every method is extern with InternalCall, so the runtime's COM
    /// bridge supplies the bodies. The consecutive DispIds, 1610809347 through 1610809360, identify
    /// each member for late-bound dispatch calls. Results are marshalled as interface pointers and
    /// strings as BSTRs. Changing a GUID, DispId, parameter order or parameter type would break the
    /// match with the COM type. Where an argument is omitted, the optional account ids fall back to
    /// 0 and IncludeGLInventoryEntries falls back to true. Each optional date falls back to the
    /// same tick constant, 599264352000000000.
    /// </summary>
    [ComImport()]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("66F0A530-93E8-465D-9177-E2A3F242CB93")]
    public class CGeneralLedgerQueriesClass : _CGeneralLedgerQueries, CGeneralLedgerQueries {
        /// <summary>
        ///OpenGLAcctHistory method implementation.
        ///</summary>
        [DispIdAttribute(1610809347)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctHistory([In()] bool CieIsForeignCurrencyUsed, [In()] int CieHomeCurrencyId, [In()] int ExAcctId, [In()] int ExAcctCurrencyId, [In()] System.DateTime DateFrom, [In()] System.DateTime DateTo);
        
        /// <summary>
        ///OpenGLAcctHistoryForwardBalance method implementation.
        ///</summary>
        [DispIdAttribute(1610809348)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctHistoryForwardBalance([In()] bool CieIsForeignCurrencyUsed, [In()] int CieHomeCurrencyId, [In()] int ExAcctId, [In()] int ExAcctCurrencyId, [In()] System.DateTime DateFrom, [In()] System.DateTime DateTo);
        
        /// <summary>
        ///OpenGLAcctHistoryDebitsCredits method implementation.
        ///</summary>
        [DispIdAttribute(1610809349)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctHistoryDebitsCredits([In()] bool CieIsForeignCurrencyUsed, [In()] int CieHomeCurrencyId, [In()] int ExAcctId, [In()] int ExAcctCurrencyId, [In()] System.DateTime DateFrom, [In()] System.DateTime DateTo, [In()] AlmeVan.AcctHistoryTrxTypeEnum WhichReportType);
        
        /// <summary>
        ///OpenProjectHistory method implementation.
        ///</summary>
        [DispIdAttribute(1610809350)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenProjectHistory([In()] bool CieIsForeignCurrencyUsed, [In()] int CieHomeCurrencyId, [In()] int ExProjId, [In()] System.DateTime DateFrom, [In()] System.DateTime DateTo, [In()] AlmeVan.ProjectHistoryTypeEnum WhichProjectType, [In()] bool IncludeGLInventoryEntries = true);
        
        /// <summary>
        ///OpenProjHistoryForwardBalance method implementation.
        ///</summary>
        [DispIdAttribute(1610809351)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenProjHistoryForwardBalance([In()] bool CieIsForeignCurrencyUsed, [In()] int CieHomeCurrencyId, [In()] int ExProjId, [In()] System.DateTime DateFrom, [In()] System.DateTime DateTo, [In()] AlmeVan.ProjectHistoryTypeEnum WhichProjectType, [In()] bool IncludeGLInventoryEntries = true);
        
        /// <summary>
        ///OpenProjHistoryDebitsCredits method implementation.
        ///</summary>
        [DispIdAttribute(1610809352)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenProjHistoryDebitsCredits([In()] bool CieIsForeignCurrencyUsed, [In()] int CieHomeCurrencyId, [In()] int ExProjId, [In()] System.DateTime DateFrom, [In()] System.DateTime DateTo, [In()] AlmeVan.AcctHistoryTrxTypeEnum WhichReportType, [In()] AlmeVan.ProjectHistoryTypeEnum WhichProjectType, [In()] bool IncludeGLInventoryEntries = true);
        
        /// <summary>
        ///OpenGLAcctBalanceRange method implementation.
        ///</summary>
        [DispIdAttribute(1610809353)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctBalanceRange([In()] [Optional()] [DefaultParameterValue(0)] int ExAcctId, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateFrom, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string InProjIds, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);
        
        /// <summary>
        ///OpenGLAcctBalanceRangeTotRemittence method implementation.
        ///</summary>
        [DispIdAttribute(1610809354)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctBalanceRangeTotRemittence([In()] [Optional()] [DefaultParameterValue(0)] int ExAcctId, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateFrom, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string InProjIds, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);
        
        /// <summary>
        ///OpenGLAcctBalanceRangeTotRemittenceGJTrx method implementation.
        ///</summary>
        [DispIdAttribute(1610809355)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctBalanceRangeTotRemittenceGJTrx([In()] [Optional()] [DefaultParameterValue(0)] int ExAcctId, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateFrom, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string InProjIds, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);
        
        /// <summary>
        ///OpenGLAcctBalanceRangePayroll method implementation.
        ///</summary>
        [DispIdAttribute(1610809356)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctBalanceRangePayroll([In()] [Optional()] [DefaultParameterValue(0)] int ExAcctId, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateFrom, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string InProjIds, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);
        
        /// <summary>
        ///OpenGLAcctBalanceRangeGJTrx method implementation.
        ///</summary>
        [DispIdAttribute(1610809357)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctBalanceRangeGJTrx([In()] [Optional()] [DefaultParameterValue(0)] int ExAcctId, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateFrom, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string InProjIds, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);
        
        /// <summary>
        ///OpenGLAcctForeignBalanceRange method implementation.
        ///</summary>
        [DispIdAttribute(1610809358)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenGLAcctForeignBalanceRange([In()] int ExCurrencyId, [In()] System.DateTime DateFrom, [In()] System.DateTime DateTo, [In()] [Optional()] [DefaultParameterValue(0)] int ExAcctId, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string InProjIds, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string AdditionalCriterias);
        
        /// <summary>
        ///OpenCurrentEarnRange method implementation.
        ///</summary>
        [DispIdAttribute(1610809359)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenCurrentEarnRange([In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateFrom, [In()] [Optional()] [DateTimeConstant(599264352000000000L)] System.DateTime DateTo);
        
        /// <summary>
        ///OpenAllIssuedChecks method implementation.
        ///</summary>
        [DispIdAttribute(1610809360)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenAllIssuedChecks([In()] [MarshalAs(UnmanagedType.BStr)] string ChqNo, [In()] int GLAcctID);
    }
}
