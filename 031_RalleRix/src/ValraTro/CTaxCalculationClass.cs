/*
 * Wraps a COM tax-calculation component. Each member is an extern stub that the runtime dispatches
 * by DISPID to the native implementation. Amounts cross as COM currency, which holds four decimal
 * places. When a caller omits an optional DateTime, C# passes default(DateTime), and this converts
 * to the OLE date value 0.
 */
namespace ValraTro
{
    using EvmeVio;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType((short) 2), Guid("FDD32998-5DEB-4E71-B6C6-C88BEB9B9D6E"), ComImport, ClassInterface((short) 0)]
    public class CTaxCalculationClass : _CTaxCalculation, CTaxCalculation
    {
        /// <summary>
        /// The data set is passed by reference, so the component may replace the caller's reference
        /// as well as read it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        public virtual extern void Initialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IDataSet TaxDetailDataSet);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        public virtual extern void AddAmount([MarshalAs(UnmanagedType.Currency), In] decimal Amount, [In] int InTaxGroupId, [In] bool TaxIncluded, [Optional, In] DateTime TransactionDate);
        /// <summary>
        /// Takes the same parameters as AddAmount but is reached through its own DISPID. The two
        /// are therefore separate operations on the component side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        public virtual extern void AddHoldBackAmount([MarshalAs(UnmanagedType.Currency), In] decimal Amount, [In] int InTaxGroupId, [In] bool TaxIncluded, [Optional, In] DateTime TransactionDate);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTaxCodeDescription([In] int InTaxCodeId, [Optional, In] DateTime TransactionDate);
        /// <summary>
        /// The account id comes back as a boxed VARIANT. Callers must test its runtime type or cast
        /// it before use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetTaxCodeGLAcctId([In] int InTaxCodeId, [In] TaxTypeEnum TaxType);
        /// <summary>
        /// Returns a boxed VARIANT, like GetTaxCodeGLAcctId, so callers must test or cast the
        /// result in the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetTaxCodeHoldbackGLAcctId([In] int InTaxCodeId, [In] TaxTypeEnum TaxType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000d)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetInclTaxAmount([MarshalAs(UnmanagedType.Currency), In] decimal Amount, [In] int InTaxGroupId, [Optional, In] DateTime TransactionDate);
        /// <summary>
        /// Unlike GetInclTaxAmount, this method takes Amount and InTaxGroupId by reference. The
        /// caller's variables can be overwritten, and literals must first be stored in locals.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000f)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetTaxAmount([Out, In, MarshalAs(UnmanagedType.Currency)] ref decimal Amount, [Out, In] ref int InTaxGroupId, [Optional, In] DateTime TransactionDate);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetTaxCodeRate([In] int InTaxCodeId, [Optional, In] DateTime TransactionDate);
        /// <summary>
        /// Qty, UnitPrice and DiscPercent all marshal as currency. A quantity of 2.5 and a price of
        /// 19.99 therefore each keep at most four decimal places when they cross.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030011)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetRowTaxAmount([In] int ExTaxGroupId, [MarshalAs(UnmanagedType.Currency), In] decimal Qty, [In, MarshalAs(UnmanagedType.Currency)] decimal UnitPrice, [In, MarshalAs(UnmanagedType.Currency)] decimal DiscPercent, [In] bool TaxIncluded, [Optional, In] DateTime TransactionDate);
        [DispId(0x60030014), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RefreshTaxGroupInfo();
    }
}
