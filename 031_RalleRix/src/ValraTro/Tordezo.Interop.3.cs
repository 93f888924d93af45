/*
 * Declares .NET views of COM interfaces for components named after time sheets, tax calculation,
 * trials and warehouses, so managed code can call them. Each interface is marked ComImport, so the
 * runtime supplies every method body and routes each call to the COM object through a
 * runtime-callable wrapper; no logic lives here. No InterfaceType is given, so each interface is
 * treated as dual: calls go through the vtable in declaration order, and the DispId values serve
 * late-bound IDispatch callers. Parameter attributes fix how values cross the boundary: BStr
 * strings, Currency decimals, VARIANT objects and In/Out refs that copy back.
 */
namespace ValraTro
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This collection extends IEnumerable so foreach works on it. Members must stay in this order,
    /// because the dual vtable follows declaration order and a reordered member would call the
    /// wrong slot.
    /// </summary>
    [ComImport, Guid("DEC73EE5-F714-48FE-B4A2-E0720DBB99F4"), TypeLibType((short) 0x10d0)]
    public interface _CTimeSheetEntries : IEnumerable
    {
        /// <summary>
        /// The entry is passed by ref with In and Out, so the caller must supply a variable, and
        /// the reference in that variable may be replaced when the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020005)]
        void Add([In, Out, MarshalAs(UnmanagedType.Interface)] ref CTimeSheetEntry TimeSheetEntry);
        /// <summary>
        /// The key travels as a VARIANT (UnmanagedType.Struct on object), so any value convertible
        /// to a VARIANT can be passed; what it is matched against is decided by the COM component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020006)]
        void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object vntIndexKey);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)]
        void Clear();
        /// <summary>
        /// SpecialName with the get_ prefix makes this the getter of an indexed Item property; C#
        /// callers invoke it as a method, using the same VARIANT key form as Remove.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030000), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        CTimeSheetEntry get_Item([In, Out, MarshalAs(UnmanagedType.Struct)] ref object vntIndexKey);
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the returned
        /// IEnumVARIANT in a managed IEnumerator, which is what lets foreach walk the collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
        /// <summary>
        /// Returns a double, unlike the Currency-typed TotalDuration on a single entry, so the two
        /// values need an explicit conversion before they can be compared.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020008)]
        double TimeTotal();
        /// <summary>
        /// Takes only an int position, unlike Remove and Item, which take a VARIANT key.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        bool Exists([In] int Index);
    }

    /// <summary>
    /// Each getter and setter pair shares one DispId, which is how COM joins them into a single
    /// property; keep each pair together and in this order.
    /// </summary>
    [ComImport, TypeLibType((short) 0x10d0), Guid("36E26F33-EF1C-4172-9A48-6BD8BBED7B7A")]
    public interface _CTimeSheetEntry
    {
        /// <summary>
        /// DateTime values are converted to and from an OLE Automation DATE as they cross the
        /// boundary.
        /// </summary>
        [DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        DateTime get_EntryHour();
        /// <summary>
        /// The setter takes its value by ref, so callers must pass a variable rather than an
        /// expression.
        /// </summary>
        [DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void set_EntryHour([In, Out] ref DateTime p0);
        [DispId(0x68030001), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        DateTime get_ExitHour();
        [DispId(0x68030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_ExitHour([In, Out] ref DateTime p0);
        [DispId(0x68030000), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Comment();
        [DispId(0x68030000), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void set_Comment([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
        /// <summary>
        /// Currency maps decimal to COM CURRENCY, a 64-bit integer scaled by 10,000. Values
        /// therefore carry at most four decimal places, and magnitudes beyond about 922 trillion
        /// cannot be represented.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020003)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal TotalDuration();
    }

    [ComImport, TypeLibType((short) 0x10d0), Guid("8CE25DA0-BC08-4BC6-B6AA-13398D12CD01")]
    public interface _CTaxCalculation
    {
        /// <summary>
        /// The data set is passed by ref with In and Out, so the caller must hold it in a variable,
        /// and the reference in that variable may be replaced when the call returns.
        /// </summary>
        [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataSet TaxDetailDataSet);
        /// <summary>
        /// TransactionDate is Optional with no DefaultParameterValue, so C# callers may omit it and
        /// receive the compiler-supplied default(DateTime); how that value is treated is up to the
        /// component.
        /// </summary>
        [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddAmount([In, MarshalAs(UnmanagedType.Currency)] decimal Amount, [In] int InTaxGroupId, [In] bool TaxIncluded, [In, Optional] DateTime TransactionDate);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)]
        void AddHoldBackAmount([In, MarshalAs(UnmanagedType.Currency)] decimal Amount, [In] int InTaxGroupId, [In] bool TaxIncluded, [In, Optional] DateTime TransactionDate);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020008)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTaxCodeDescription([In] int InTaxCodeId, [In, Optional] DateTime TransactionDate);
        /// <summary>
        /// The account id comes back as a VARIANT mapped to object, so callers must check its
        /// runtime type before converting it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetTaxCodeGLAcctId([In] int InTaxCodeId, [In] TaxTypeEnum TaxType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000a)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetTaxCodeHoldbackGLAcctId([In] int InTaxCodeId, [In] TaxTypeEnum TaxType);
        [DispId(0x6002000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000d)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetInclTaxAmount([In, MarshalAs(UnmanagedType.Currency)] decimal Amount, [In] int InTaxGroupId, [In, Optional] DateTime TransactionDate);
        /// <summary>
        /// Unlike GetInclTaxAmount, this method takes Amount and InTaxGroupId by ref. Callers must
        /// pass variables, and those variables may hold changed values after the call.
        /// </summary>
        [DispId(0x6002000f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetTaxAmount([In, Out, MarshalAs(UnmanagedType.Currency)] ref decimal Amount, [In, Out] ref int InTaxGroupId, [In, Optional] DateTime TransactionDate);
        [DispId(0x60020010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetTaxCodeRate([In] int InTaxCodeId, [In, Optional] DateTime TransactionDate);
        /// <summary>
        /// Quantity, unit price and discount percent all cross as Currency, so each is cut to four
        /// decimal places before the component sees it.
        /// </summary>
        [DispId(0x60020011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetRowTaxAmount([In] int ExTaxGroupId, [In, MarshalAs(UnmanagedType.Currency)] decimal Qty, [In, MarshalAs(UnmanagedType.Currency)] decimal UnitPrice, [In, MarshalAs(UnmanagedType.Currency)] decimal DiscPercent, [In] bool TaxIncluded, [In, Optional] DateTime TransactionDate);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020014)]
        void RefreshTaxGroupInfo();
    }

    [ComImport, Guid("CBB5C671-41AE-4F1E-AF51-2CAD8751F979"), TypeLibType((short) 0x10d0)]
    public interface _CTrialHelper
    {
        /// <summary>
        /// A get_ method that takes a parameter is a parameterized property getter; C# callers
        /// invoke it as a method and pass the connection each time.
        /// </summary>
        [DispId(0x68030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        bool get_IsDemoDb([In, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);
        /// <summary>
        /// ForceEdition has DefaultParameterValue(false), so omitting it passes false; all the
        /// other parameters must be supplied. Connection is In/Out by ref, so the caller's variable
        /// may hold a different wrapper afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020003)]
        bool PrepareTrial([In] SyraLia.PhoenixEditionOverrideEnum Edition, [In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress, [In] SyraLia.PhoenixSpecializedEditionEnum SpecializedEdition, [In, Optional, DefaultParameterValue(false)] bool ForceEdition);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020004)]
        bool RestoreFreeTrialMode();
        [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PrepareTrialAppRestart([In] bool ShowMessage, [In, MarshalAs(UnmanagedType.BStr)] string CustomMessage);
        /// <summary>
        /// Has the same edition, connection and progress parameters as PrepareTrial, without the
        /// specialized edition or the force flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020006)]
        bool PrepareTrialDB([In] SyraLia.PhoenixEditionOverrideEnum Edition, [In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
        [DispId(0x60020007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTrialDBFullPath([In] SyraLia.PhoenixEditionOverrideEnum Edition, [In] bool Silent);
        /// <summary>
        /// The path comes back as a BStr and is converted to a managed string on return.
        /// </summary>
        [DispId(0x60020008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDemoDBFullPath([In] SyraLia.PhoenixEditionOverrideEnum Edition, [In] bool Create, [In] bool Silent);
        [DispId(0x6002000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetTransactionCount([In, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);
        [DispId(0x6002000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasARegisteredKey();
        [DispId(0x6002000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        SyraLia.PhoenixSpecializedEditionEnum GetGoldSpecializedEdition();
        [DispId(0x6002000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSpecializedAssociatedParamName([In] SyraLia.PhoenixSpecializedEditionEnum SpecializedEdition);
    }

    /// <summary>
    /// Interface members must stay in declaration order, because the dual vtable is laid out in
    /// that order.
    /// </summary>
    [ComImport, TypeLibType((short) 0x10d0), Guid("8AF33B8D-6167-414F-AF0D-B9D1D8D6E756")]
    public interface _CUpdateWarehouse
    {
        /// <summary>
        /// Both parameters cross as COM interface pointers; the bool result is converted from the
        /// COM boolean on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020001)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] RalleRix.CParamEditorParameters Parameters, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CParamEditorParameter WarehouseIDParameter);
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool SetDefaultWarehouse([In] int ExWarehouseId);
    }
}
