/*
 * Declares a COM-imported interface that managed code uses to call a native ledger component. The
 * methods have no managed body; the runtime forwards each call to the COM object that implements
 * the interface GUID. A caller gets an object from COM and casts it to this interface, which
 * triggers a QueryInterface for that GUID and throws InvalidCastException if the object does not
 * support it. Amounts cross the boundary as COM CURRENCY, strings as BSTR and loosely typed values
 * as VARIANT, and several string arguments are in/out so the callee can return a changed value.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EvmeVio;

namespace AlmeVan
{
    /// <summary>
    /// The GUID must match the interface ID registered by the native component. With ComImport, the
    /// order in which members are declared fixes their vtable slots, so inserting, removing or
    /// reordering members sends calls to the wrong method even when the DispIds stay correct.
    /// </summary>
    [Guid("52615211-912A-4B94-8298-329479C7CC61")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CGeneralLedgerHelper
    {
        /// <summary>
        /// A Currency return arrives as a 64-bit integer scaled by 10,000 and is converted to
        /// decimal, so results carry at most four decimal places; for example, a native value of
        /// 123456 reads back as 12.3456. The same applies to every other Currency-marked return in
        /// this interface.
        /// </summary>
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal CheckAccountBalance([In] int ExAcctId, [In] DateTime EndDate);

        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetAcctCurrency([In] int InGLAcctId);

        /// <summary>
        /// The last two parameters are ref and in/out, so the native side may overwrite the
        /// caller's flag and criteria string. When they are omitted, DefaultParameterValue supplies
        /// false and an empty string, while the two optional ints carry no declared default.
        /// </summary>
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctBalance([In] int InGLAcctId, [In] int AcctType, [In] int ExCurrencyId, [In] DateTime SessionDate, [In] int CieHomeCurrencyId, [In] bool CieIsForeignCurrencyUsed, [In] [Optional] int ExSegmentId, [In] [Optional] int ExProjId, [In] [Out] [Optional] [DefaultParameterValue(false)] ref bool IncludeAllFiscalyears, [In] [Out] [Optional] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string Criterias);

        /// <summary>
        /// Criterias and InProjIds are in/out BSTRs here and in the next three range methods, so a
        /// caller passing a variable should expect it may hold a different string after the call.
        /// </summary>
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctBalanceRange([In] int ExAcctId, [In] DateTime StartDate, [In] DateTime EndDate, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string Criterias, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string InProjIds);

        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctBalanceRangeTotRemittence([In] int ExAcctId, [In] DateTime StartDate, [In] DateTime EndDate, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string Criterias, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string InProjIds);

        [DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctBalanceRangeTotRemittenceGJTrx([In] int ExAcctId, [In] DateTime StartDate, [In] DateTime EndDate, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string Criterias, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string InProjIds);

        [DispId(1610809354)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctBalanceRangePayroll([In] int ExAcctId, [In] DateTime StartDate, [In] DateTime EndDate, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string Criterias, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string InProjIds);

        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctBalanceRangeGJTrx([In] int ExAcctId, [In] DateTime StartDate, [In] DateTime EndDate, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string Criterias, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string InProjIds);

        /// <summary>
        /// Unlike the sibling range methods, Criterias and InProjIds are passed by value, so the
        /// caller never sees anything the callee does to them.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctBalanceRangePayAndRemit([In] int ExAcctId, [In] DateTime StartDate, [In] DateTime EndDate, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string Criterias, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string InProjIds);

        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal RetainedEarnings([In] DateTime DateFiscYearStart, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string Criterias);

        [DispId(1610809358)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal CurrentEarnings([In] DateTime DateFrom, [In] DateTime DateTo, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string Criterias);

        /// <summary>
        /// InProjIds comes before Criterias here, the reverse of the other range methods, so
        /// positional arguments copied from those calls would swap the two strings; named arguments
        /// avoid this.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAcctBalanceRangeForeign([In] int ExAcctId, [In] DateTime StartDate, [In] DateTime EndDate, [In] int ExCurrencyId, [In] bool IsForeignAmnt, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string InProjIds, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string Criterias);

        /// <summary>
        /// The returned BSTR is converted to a managed string by the marshaller, so callers receive
        /// an ordinary string.
        /// </summary>
        [DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetSeqNoFromExSrcKeyVal([In] [MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);

        /// <summary>
        /// Omitting ExCurrencyId sends 0. Bool parameters and returns in this interface are
        /// marshaled as VARIANT_BOOL.
        /// </summary>
        [DispId(1610809363)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool AcctIsUsedInTransaction([In] int InGLAcctId, [In] int ExCurrencyId = 0);

        /// <summary>
        /// GLAcctID is in/out, so the callee can hand an identifier back through it.
        /// IsCreatedByUser defaults to false here, whereas GetGLAccountCount below defaults the
        /// same-named flag to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809364)]
        int CreateGLAccount([In] [MarshalAs(UnmanagedType.BStr)] string AccountTypes, [In] bool IsBankAccount, [In] int ExCurrencyId, [In] [Out] [Optional] [MarshalAs(UnmanagedType.BStr)] ref string GLAcctID, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string Descr, [In] bool IsCreatedByUser = false);

        /// <summary>
        /// ReturnedAcctTypeToUse travels as a VARIANT in both directions, so the object the caller
        /// gets back has whatever runtime type the native side stored and must be checked before
        /// casting.
        /// </summary>
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string FindNextGLAcctId([In] [MarshalAs(UnmanagedType.BStr)] string AccountTypes, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object ReturnedAcctTypeToUse);

        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindGLAcctTypeId([In] [MarshalAs(UnmanagedType.BStr)] string AccountNumber);

        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsAccountIdAndAccountTypeMatch([In] [MarshalAs(UnmanagedType.BStr)] string AccountId, [In] int ExAcctTypeId);

        [DispId(1610809369)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetAccountTypeDescription([In] int ExAcctTypeId, [In] bool UseAbbreviation = true);

        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetAccountTypePrefix([In] int ExAcctTypeId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        int GetAccountTypeTypeDefinition([In] int ExAcctTypeId);

        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsReversedBalanceAccountType([In] int ExAcctTypeId);

        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string ConvertAccountTypeIds([In] [MarshalAs(UnmanagedType.BStr)] string NAAccountTypeIds);

        /// <summary>
        /// The result is a VARIANT, so the managed return may be null, a boxed scalar or an array
        /// depending on what the callee stores; inspect it before casting.
        /// </summary>
        [DispId(1610809374)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        object GetAccountTypeIds([In] int ExAcctTypeDefId, [In] bool CreditAccount, [In] bool DebitAccount);

        [DispId(1610809375)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ChangeAccountDescription([In] int InGLAccountId, [In] [MarshalAs(UnmanagedType.BStr)] string NewDescription);

        [DispId(1610809376)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ChequeIsConciliated([In] [MarshalAs(UnmanagedType.BStr)] string ChqNo, [In] [MarshalAs(UnmanagedType.BStr)] string Source, [In] int GLAccount, [In] int ExSrcID);

        [DispId(1610809377)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ChequeIsUnconciliated([In] [MarshalAs(UnmanagedType.BStr)] string ChqNo, [In] [MarshalAs(UnmanagedType.BStr)] string Source, [In] int GLAccount, [In] int ExSrcID);

        /// <summary>
        /// ExSrcKeyVal defaults to 0 when omitted. DepositIsUnconciliated takes no such key, and
        /// both cheque methods require ExSrcID.
        /// </summary>
        [DispId(1610809378)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool DepositIsConciliated([In] [MarshalAs(UnmanagedType.BStr)] string RefNo, [In] [MarshalAs(UnmanagedType.BStr)] string Source, [In] int GLAccount, [In] int ExSrcKeyVal = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809379)]
        bool DepositIsUnconciliated([In] [MarshalAs(UnmanagedType.BStr)] string RefNo, [In] [MarshalAs(UnmanagedType.BStr)] string Source, [In] int GLAccount);

        /// <summary>
        /// ExcludeIdSection is marshaled as a COM interface pointer of type ISection, which comes
        /// from the EvmeVio import. IDispatchConstant marks the default for an omitted argument as
        /// an IDispatch value.
        /// </summary>
        [DispId(1610809380)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsCheckNumberDuplicateByAccount([In] [MarshalAs(UnmanagedType.BStr)] string SectionName, [In] [MarshalAs(UnmanagedType.BStr)] string ChqNo, [In] int GLAccount, [In] [Optional] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] ISection ExcludeIdSection);

        /// <summary>
        /// Omitted arguments compile in as CurrencyId 0, IsCurrencyFilter true and an empty
        /// InvoiceCriterias string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809381)]
        decimal GetTotalEarnings([In] DateTime DateFrom, [In] DateTime DateTo, [In] int CurrencyId = 0, [In] bool IsCurrencyFilter = true, [In] [MarshalAs(UnmanagedType.BStr)] string InvoiceCriterias = "");

        /// <summary>
        /// The TaxInfo argument selects which item is wanted, and the answer comes back as a
        /// VARIANT, so its managed type depends on that choice.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809382)]
        object FindInfoForTaxCode([In] int InTaxCodeID, [In] TaxInfo WhichInfo);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809383)]
        decimal GetAcctBudget([In] int ExAcctId, [In] DateTime FirstPeriod, [In] DateTime LastPeriod);

        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal GetAcctSegmentBudget([In] int ExAcctId, [In] DateTime FirstPeriod, [In] DateTime LastPeriod, [In] [MarshalAs(UnmanagedType.BStr)] string SegmentFilter);

        /// <summary>
        /// Returns a VARIANT, unlike GetAccountCode below, which returns a BSTR that arrives as a
        /// managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetAccountCodeDesc([In] int InGLAcctId);

        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809387)]
        string GetAccountCode([In] int InGLAcctId);

        /// <summary>
        /// IsCreatedByUser defaults to true when omitted, the opposite of the default on
        /// CreateGLAccount.
        /// </summary>
        [DispId(1610809388)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetGLAccountCount([In] int ExAcctTypeId, [In] bool IsCreatedByUser = true);

        [DispId(1610809389)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsBankAccount([In] int ExAcctId);

        /// <summary>
        /// When DateFrom or DateTo is omitted, the compiler passes the fixed value from
        /// DateTimeConstant. A DateTime crosses to COM as an OLE Automation date.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809390)]
        decimal GetProjectGLBalance([In] int ExProjId, [In] int ExActivityId, [In] [MarshalAs(UnmanagedType.BStr)] string AcctTypes, [In] [Optional] [DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In] [Optional] [DateTimeConstant(599264352000000000L)] DateTime DateTo);
    }
}
