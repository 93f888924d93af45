/*
 * Wraps a COM object that tracks tax-affected amounts for an affected-amount type, working over a
 * data set passed in through Initialize. It sets or clears the type, refreshes tax group
 * information, and looks up tax code rates and descriptions. It also adds, removes or compares GL
 * account tax codes held in Scripting.Dictionary objects. All work happens in the COM object
 * created from the GUID below; the managed class only declares the call shapes and their
 * marshaling.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Scripting;

namespace ValraTro
{
	[Guid("0538DBA6-6B55-4995-8A78-FB42F3DE8CE2")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class CAffectedAmountsClass : _CAffectedAmounts, CAffectedAmounts
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		public virtual extern void SetAffectedAmountType([In] AffTypeEnum lngAffType);
		/// <summary>
		/// AffAmntDataSet is in/out by reference, so the COM object may hand back a different data
		/// set reference than the one passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809346)]
		public virtual extern void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataSet AffAmntDataSet);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		public virtual extern void Clear([In] AffTypeEnum AffType);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809350)]
		public virtual extern void RefreshTaxGroupInfo();
		/// <summary>
		/// The rate returns as OLE CURRENCY, so it carries at most four decimal places;
		/// TransactionDate is optional.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		[return: MarshalAs(UnmanagedType.Currency)]
		public virtual extern decimal GetTaxCodeRate([In] int InTaxCodeId, [Optional, In] DateTime TransactionDate);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809352)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetTaxCodeDescription([In] int InTaxCodeId, [Optional, In] DateTime TransactionDate);
		/// <summary>
		/// GLAccts is a COM Scripting.Dictionary, so the COM side works on the same dictionary
		/// object the caller holds.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809353)]
		public virtual extern void RemoveGLAcctTaxCodes([In, MarshalAs(UnmanagedType.Interface)] Dictionary GLAccts);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809355)]
		public virtual extern void AddAllGLAcctTaxCodesByAffType([In, MarshalAs(UnmanagedType.Interface)] Dictionary GLAccts, [In] AffTypeEnum AffType);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809356)]
		public virtual extern bool IsGLAcctTaxCodeListModified([In, MarshalAs(UnmanagedType.Interface)] Dictionary GLAccts, [In] AffTypeEnum AffType);
		/// <summary>
		/// When AffType is omitted, the check runs with AffTypeEnum.ATAmntAll.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809357)]
		public virtual extern bool IsTaxCodeGLAcct([In] int ExGLAcctId, [Optional, DefaultParameterValue(AffTypeEnum.ATAmntAll), In] AffTypeEnum AffType);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809358)]
		public virtual extern int AssignedAmountTaxCodesCount([In] AffTypeEnum AffType);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809359)]
		public virtual extern bool HasTaxCodes([In] AffTypeEnum AffType);
		/// <summary>
		/// TaxAmount and InTaxCodeId are in/out by reference, so the COM side may overwrite either.
		/// The returned CURRENCY amount is separate from both.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809360)]
		[return: MarshalAs(UnmanagedType.Currency)]
		public virtual extern decimal GetAmountFromTax([In, Out, MarshalAs(UnmanagedType.Currency)] ref decimal TaxAmount, [In, Out] ref int InTaxCodeId, [Optional, In] DateTime TransactionDate);
	}
}
