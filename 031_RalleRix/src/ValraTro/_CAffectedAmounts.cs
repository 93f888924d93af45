using System;
using System.Collections.Generic;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using EvmeVio;
using Scripting;
using stdole;

namespace ValraTro
{
    /// <summary>
    /// COM interop view of the affected-amounts component. Calls dispatch by the DispId on each
    /// member, so member order and DispIds must match the component's type library; renumbering or
    /// reordering breaks binding. Decimal amounts and rates cross as COM Currency, which holds four
    /// decimal places and a range of about plus or minus 922 trillion, so wider values cannot be
    /// passed or returned. TransactionDate parameters are optional; when omitted the component
    /// chooses the date used for rate lookup.
    /// </summary>
    [ComImport]
    [Guid("064FB5B1-D02E-47BE-9290-1E27443956F9")]
    [TypeLibType((short)0x10d0)]
    public interface _CAffectedAmounts
    {
        /// <summary>
        /// Sets affected amounts type.
        /// </summary>
        /// <param name="lngAffType">Affected amount type.</param>
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetAffectedAmountType([In] AffTypeEnum lngAffType);
        /// <summary>
        /// Initializes affected amounts data set.
        /// </summary>
        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Initialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IDataSet AffAmntDataSet);
        /// <summary>
        /// Clears affected amounts of the given type only; other types are left as they are.
        /// </summary>
        [DispId(0x60030004)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clear([In] AffTypeEnum AffType);
        /// <summary>
        /// Refreshes the tax group information.
        /// </summary>
        [DispId(0x60030006)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RefreshTaxGroupInfo();
        /// <summary>
        /// Gets the tax codes percentage.
        /// </summary>
        /// <param name="InTaxCodeId">Internal tax code identifier.</param>
        /// <param name="TransactionDate">Date of the transaction.</param>
        [DispId(0x60030007)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetTaxCodeRate([In] int InTaxCodeId, [In][Optional] DateTime TransactionDate);
        /// <summary>
        /// Gets the tax code description.
        /// </summary>
        /// <param name="InTaxCodeId">Internal tax code identifier.</param>
        /// <param name="TransactionDate">Date of the transaction.</param>
        [DispId(0x60030008)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTaxCodeDescription([In] int InTaxCodeId, [In][Optional] DateTime TransactionDate);
        /// <summary>
        /// Removes the GLAcctTaxCodes specific to the dictionary of
        /// GLAccounts.
        /// </summary>
        /// <param name="GLAccts">GL Accounts.</param>
        [DispId(0x60030009)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveGLAcctTaxCodes([In][MarshalAs(UnmanagedType.Interface)] Dictionary GLAccts);
        /// <param name="GLAccts">GL Accounts.</param>
        /// <param name="AffType">Affected amount type.</param>
        [DispId(0x6003000b)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddAllGLAcctTaxCodesByAffType([In][MarshalAs(UnmanagedType.Interface)] Dictionary GLAccts, [In] AffTypeEnum AffType);
        /// <summary>
        /// Determines if the list of GLAcctTaxCodes is modified, based on the
        /// passed dictionary of GLAccounts.
        /// </summary>
        /// <param name="GLAccts">GL Accounts.</param>
        /// <param name="AffType">Affected amount type.</param>
        [DispId(0x6003000c)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsGLAcctTaxCodeListModified([In][MarshalAs(UnmanagedType.Interface)] Dictionary GLAccts, [In] AffTypeEnum AffType);
        /// <summary>
        /// Determines whether the GLAccount identified by the ex account identifier
        /// is a taxable account.
        /// </summary>
        /// <param name="ExGLAcctId">External account identifier.</param>
        /// <param name="AffType">Affected amount type.</param>
        [DispId(0x6003000d)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsTaxCodeGLAcct([In] int ExGLAcctId, [In] AffTypeEnum AffType = AffTypeEnum.ATAmntAll);
        /// <summary>
        /// Returns the assigned amounts tax codes count.
        /// </summary>
        [DispId(0x6003000e)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int AssignedAmountTaxCodesCount([In] AffTypeEnum AffType);
        /// <summary>
        /// Returns true when there is tax code assigned.
        /// </summary>
        [DispId(0x6003000f)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool HasTaxCodes([In] AffTypeEnum AffType);
        /// <summary>
        /// Calculates the amount given a tax amount.
        /// </summary>
        /// <param name="TaxAmount">Tax amount.</param>
        /// <param name="InTaxCodeId">Internal tax code identifier.</param>
        /// <param name="TransactionDate">Date of the transaction.</param>
        [DispId(0x60030010)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAmountFromTax([In][Out][MarshalAs(UnmanagedType.Currency)] ref decimal TaxAmount, [In][Out] ref int InTaxCodeId, [In][Optional] DateTime TransactionDate);
    }
}
