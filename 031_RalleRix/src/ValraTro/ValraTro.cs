/*
 * Declares .NET classes that stand for COM objects. Each class carries a CLSID in its Guid
 * attribute and has no generated class interface, so callers reach it only through the interfaces
 * it lists. Every member is extern and marked InternalCall, so there is no managed body: the
 * runtime forwards each call to the native object and marshals arguments and results as the
 * attributes say. Creating one of these classes with new asks COM to create the object for that
 * CLSID. Getter and setter pairs share one DispId, which ties both to a single COM property.
 */
namespace ValraTro
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// A creatable COM object that also implements LormeVio._ISyncAction, so it can be handed to
    /// code that expects that interface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, Guid("0C65035A-D819-4898-94E6-928799B25CAE"), ClassInterface(ClassInterfaceType.None)]
    public class CConfigLoadedClass : _CConfigLoaded, CConfigLoaded, LormeVio._ISyncAction
    {
        /// <summary>
        /// Progress is passed In and Out by reference, so the native side may hand back a different
        /// IProgress pointer in the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In, Out] ref LormeVio.IProgress Progress);
        /// <summary>
        /// This member has no DispId, unlike most others in this document, so it is bound through
        /// the interface slot alone.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }

    /// <summary>
    /// A collection object. Implementing IEnumerable lets a C# foreach loop walk it through the COM
    /// enumerator exposed below.
    /// </summary>
    [ComImport, Guid("DAD5CDF9-48D8-492B-A9AD-4E411DBA2758"), ClassInterface(ClassInterfaceType.None)]
    public class CCurrenciesClass : _CCurrencies, CCurrencies, IEnumerable
    {
        /// <summary>
        /// The key is marshaled as a VARIANT, so the caller may pass any boxed value the native
        /// lookup accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
        public virtual extern bool Exists([MarshalAs(UnmanagedType.Struct), In] object vntIndexKey);
        /// <summary>
        /// The key is passed by reference In and Out, so the native side can change the caller's
        /// variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.Struct), In, Out] ref object vntIndexKey);
        /// <summary>
        /// DispId -4 is the standard COM new-enum slot. The custom marshaler wraps the returned
        /// IEnumVARIANT as a managed IEnumerator. FHidden keeps the member out of type-library
        /// browsers.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Number is a VARIANT. CurrencySymbol is an in-out bool and carries an optional default of
        /// true. AppendCurrencyCode defaults to false and VariableDecimals to true when a caller
        /// omits them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FormatWorldCurrency([MarshalAs(UnmanagedType.Struct), In] object Number, [In] int CurrencyCode, [Optional, DefaultParameterValue(true), In, Out] ref bool CurrencySymbol, [In] bool AppendCurrencyCode = false, [In] bool VariableDecimals = true);
        /// <summary>
        /// Number is passed by reference as a VARIANT, so its value may come back changed after the
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SystemFormatCurrency([MarshalAs(UnmanagedType.Struct), In, Out] ref object Number);
        /// <summary>
        /// TrxDate is optional. When the caller leaves it out, interop passes the COM
        /// missing-argument value rather than a date. The result comes back as a VARIANT, so
        /// callers must check its runtime type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetLastCurrencyRate([In] int InCurrencyId, [Optional, MarshalAs(UnmanagedType.Struct), In] object TrxDate);
        /// <summary>
        /// The three switches default to true, true and false, so a call with no arguments leaves
        /// out only the third group.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAllARAPGLAccountUsed([In] bool IncludeARAccounts = true, [In] bool IncludeAPAccounts = true, [In] bool IncludeHoldback = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAllUndepositGLAccountUsed();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAllDeferredRevenuGLAccountUsed();
        [DispId(1610809358), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAllTimeBillingGLAccountUsed();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809359)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCurrenciesLegend([MarshalAs(UnmanagedType.Interface), In] VBA.Collection ExchangeRates);
        /// <summary>
        /// The decimal result travels as an OLE CURRENCY: a 64-bit integer scaled by 10,000. It
        /// therefore keeps four decimal places, so 12.3456 is carried as 123456. Both parameters
        /// are in-out, so the native side may rewrite the caller's string and currency code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809360)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal ConvertToSystemFormat([MarshalAs(UnmanagedType.BStr), In, Out] ref string strNumber, [In, Out] ref int CurrencyCode);
        /// <summary>
        /// Both lists cross as BSTRs, and the returned list is a new BSTR that interop turns into a
        /// managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string StripGLAcctFromList([MarshalAs(UnmanagedType.BStr), In] string GLAccountsList, [MarshalAs(UnmanagedType.BStr), In] string GLAcctToStrip);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTransactionLegend([In] int SeqNo);
        /// <summary>
        /// The result is returned as the enum type, so its numeric value comes straight from the
        /// native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809363)]
        public virtual extern AccountCurrencyValidationResultEnum ValidateGLCurrencyAccount([In] int lngGLAccountId, [In] int lngEntityCurrencyId);
        /// <summary>
        /// The control is passed as an IDispatch reference In and Out. The native side works on it
        /// through late binding and may replace the caller's reference.
        /// </summary>
        [DispId(1610809364), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void FillCurrency([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object cboCurrency);
        /// <summary>
        /// Takes a narrower set of options than FormatWorldCurrency: there is no symbol or code
        /// switch, and VariableDecimals defaults to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FormatWorldCurrencyCustom([MarshalAs(UnmanagedType.Struct), In] object Number, [In] int CurrencyCode, [In] bool VariableDecimals = true);
    }

    /// <summary>
    /// A creatable COM formatter. LockedCurrencyID is exposed as an explicit getter and setter
    /// pair.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("E7EE69AD-71F7-4BF8-8904-CB7DE4105611"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CCurrencyFormatClass : _CCurrencyFormat, CCurrencyFormat
    {
        /// <summary>
        /// The return value is a VARIANT, so its shape depends on the native implementation.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Initialize([MarshalAs(UnmanagedType.BStr), In] string DesignerObjectID, [In] bool PrintingReport);
        /// <summary>
        /// CurrencyID defaults to -1 and ShowSymbol to true when omitted. These defaults differ
        /// from GetFormat, where ShowSymbol defaults to false.
        /// </summary>
        [DispId(1610809351), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFormatedValue([MarshalAs(UnmanagedType.BStr), In] string Member, [MarshalAs(UnmanagedType.Struct), In] object Value, [In] int CurrencyID = -1, [In] bool ShowSymbol = true);
        [DispId(1610809352), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFormat([MarshalAs(UnmanagedType.BStr), In] string Member, [In] int CurrencyID, [In] bool ShowSymbol = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFormatQty([In] int CurrencyID);
        [DispId(1610809354), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFormatCurrency([In] int CurrencyID, [In] bool ShowSymbol = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFormatCurrencyTotal([In] int CurrencyID, [In] bool ShowSymbol = false);
        /// <summary>
        /// Member is passed by reference In and Out as a BSTR, so the caller's string may be
        /// replaced on return.
        /// </summary>
        [DispId(1610809356), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsMemberFormated([MarshalAs(UnmanagedType.BStr), In, Out] ref string Member);
        /// <summary>
        /// SpecialName together with the shared DispId binds this method and the setter below to
        /// one COM property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027072), SpecialName]
        public virtual extern int get_LockedCurrencyID();
        /// <summary>
        /// The new value goes by reference, so the setter may write back to the caller's int.
        /// </summary>
        [DispId(1745027072), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LockedCurrencyID([In, Out] ref int p0);
    }

    /// <summary>
    /// A COM object with no FCanCreate flag in its type-library attributes. Its members include
    /// indexed property getters that take arguments.
    /// </summary>
    [Guid("75347874-533A-44FB-B988-DB0E44DFB5D8"), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class CCurrencyInfoClass : _CCurrencyInfo, CCurrencyInfo
    {
        /// <summary>
        /// An indexed getter. The id is passed In and Out by reference, so the native side may
        /// change the caller's variable while returning the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027078), SpecialName]
        public virtual extern int get_CustCurrencyId([In, Out] ref int lngInCustId);
        /// <summary>
        /// Same pattern: the account id is in-out and the property value is the return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027073), SpecialName]
        public virtual extern int get_CurrencyToUse([In, Out] ref int lngGLAcct);
        [DispId(1745027072), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern int get_CurrencyUndepositedGLAcctId([In] int InCurrencyId);
        /// <summary>
        /// The exchange-rate object is passed as an interface pointer. ForceReevaluation defaults
        /// to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809357)]
        public virtual extern void ConfigureExchangeRates([In] DateTime DateTo, [MarshalAs(UnmanagedType.Interface), In] IExchangeRates ExchangeRatesObject, [In] bool ForceReevaluation = false);
        /// <summary>
        /// Value and the result both cross as OLE CURRENCY, so magnitudes are limited to what a
        /// 64-bit integer over 10,000 can hold. OldExchangeRate is a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal EvaluateValueWithExchangeRate([MarshalAs(UnmanagedType.Struct), In] object OldExchangeRate, [In] int ExCurrencyId, [MarshalAs(UnmanagedType.Currency), In] decimal Value, [MarshalAs(UnmanagedType.Interface), In] IExchangeRates ExchangeRatesObject);
        [DispId(1610809359), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RefreshInfo();
        [DispId(1610809360), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CieIsForeignCurrencyPayrollUsed();
        /// <summary>
        /// These read-only properties have no DispId. Their getters are InternalCall accessors like
        /// the methods above.
        /// </summary>
        public virtual extern bool CieIsForeignCurrencyUsed { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int CieHomeCurrencyId { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// A creatable COM object with a VARIANT property that has get, let and put accessors, plus a
    /// copy operation.
    /// </summary>
    [Guid("834759EE-8517-40EB-BE89-8BA071D53D2F"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class CCustAgingEntryClass : _CCustAgingEntry, CCustAgingEntry
    {
        /// <summary>
        /// The three ExchangeRate accessors share one DispId. let_ is the COM property-put for
        /// values and set_ is the property-put for references.
        /// </summary>
        [SpecialName, DispId(1073938446), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_ExchangeRate();
        /// <summary>
        /// The value is passed by reference as a VARIANT, marked In only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1073938446)]
        public virtual extern void let_ExchangeRate([MarshalAs(UnmanagedType.Struct), In] ref object ExchangeRate);
        /// <summary>
        /// Same shape as let_, but dispatched as a by-reference property assignment.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1073938446), SpecialName]
        public virtual extern void set_ExchangeRate([MarshalAs(UnmanagedType.Struct), In] ref object ExchangeRate);
        /// <summary>
        /// Returns a new interface pointer from the native object, not this instance.
        /// </summary>
        [DispId(1610809344), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CCustAgingEntry Clone();
    }

    /// <summary>
    /// A creatable COM object whose methods add and remove rows identified by type and source id.
    /// Rows are passed either as separate arguments or as an entry object.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("752BCFAE-AE24-41C6-A0E0-5740BFEE1BB4"), ClassInterface(ClassInterfaceType.None)]
    public class CCustAgingTrxClass : _CCustAgingTrx, CCustAgingTrx
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
        public virtual extern void BeginNewTransaction();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
        public virtual extern void CompleteTransaction();
        /// <summary>
        /// The last five parameters are optional. ExchangeRate defaults to a boxed 16-bit integer
        /// of 1 inside a VARIANT. ExProjId is in-out with a default of 0. The amounts cross as OLE
        /// CURRENCY, limited to four decimal places.
        /// </summary>
        [DispId(1610809346), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InsertEntry([In] int ExCustId, [In] int DetType, [In] DateTime DetDate, [MarshalAs(UnmanagedType.Currency), In] decimal DetAmnt, [MarshalAs(UnmanagedType.Currency), In] decimal TaxAmnt, [MarshalAs(UnmanagedType.Currency), In] decimal TotAmnt, [MarshalAs(UnmanagedType.Currency), In] decimal RecAmnt, [MarshalAs(UnmanagedType.Currency), In] decimal Balance, [In] int ExSrcId, [MarshalAs(UnmanagedType.BStr), In] string DocNo, [In] DateTime DocOrderDate, [In] int DocOrderId, [In] int DocType, [Optional, DefaultParameterValue(-1), In] int ExCurrencyId, [Optional, DefaultParameterValue((short)1), MarshalAs(UnmanagedType.Struct), In] object ExchangeRate, [Optional, DefaultParameterValue(0), In] int ExSegmentId, [Optional, DefaultParameterValue(false), In] bool PaymentCreditApplication, [Optional, DefaultParameterValue(0), In, Out] ref int ExProjId);
        /// <summary>
        /// The entry interface is passed by reference, so the caller's variable may point to a
        /// different object on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
        public virtual extern void InsertEntryEx([MarshalAs(UnmanagedType.Interface), In, Out] ref CCustAgingEntry Entry);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)]
        public virtual extern void DeleteTransaction([In] int DetType, [In] int ExSrcId);
    }

    /// <summary>
    /// A creatable COM object whose getters return interfaces from the RalleRix namespace, selected
    /// by a string key or by none.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("9D478D18-7B33-4D3C-BCDA-D9376F2A7A70"), ClassInterface(ClassInterfaceType.None)]
    public class CCustomPermsClass : _CCustomPerms, CCustomPerms
    {
        /// <summary>
        /// Each Get method here returns a new interface pointer. Interop wraps it in a
        /// runtime-callable wrapper that the caller then owns.
        /// </summary>
        [DispId(1610809344), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CCustomPermissions GetSystemLevelPermissions();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CCustomPermissions GetCustomDesignerObjectPermissions([MarshalAs(UnmanagedType.BStr), In] string DesignerObjectID);
        [DispId(1610809346), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CCustomPermissions GetCustomPermissions([MarshalAs(UnmanagedType.BStr), In] string Section);
        [DispId(1610809347), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCustomPermissionCategory([MarshalAs(UnmanagedType.BStr), In] string PermissionGuid);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CCustomDefaultPerms GetCustomDefaultPerms();
    }

    /// <summary>
    /// A creatable COM object whose six date getters take no input and return DateTime values
    /// converted from COM DATE, plus two period-indexed totals.
    /// </summary>
    [ComImport, Guid("E169DF3C-75E6-408E-87E3-F3269A2969C4"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDashboardHelperClass : _CDashboardHelper, CDashboardHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
        public virtual extern DateTime GetFiscalYearStartDate();
        [DispId(1610809345), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime GetFiscalYearEndDate();
        [DispId(1610809346), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime GetPreviousFiscalYearStartDate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
        public virtual extern DateTime GetPreviousFiscalYearEndDate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)]
        public virtual extern DateTime GetFiscalPeriodStartDate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809349)]
        public virtual extern DateTime GetFiscalPeriodEndDate();
        /// <summary>
        /// The period number is passed as given, and the total returns as OLE CURRENCY with up to
        /// four decimal places.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetCustAgingByPeriod([In] int PeriodNumber);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetSuppAgingByPeriod([In] int PeriodNumber);
    }
}
