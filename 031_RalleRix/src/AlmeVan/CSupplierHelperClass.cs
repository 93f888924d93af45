/*
 * Wraps a COM component that answers supplier and purchase questions: paid, open and holdback
 * balances, open or expected orders, last purchase and payment info, payment application, stock
 * reception and invoicing, discount computation and purchase templates. Every method is an extern
 * InternalCall, so the runtime forwards each call to the COM object and marshals the values
 * across. Money results use COM CURRENCY, which keeps four decimal places. Several members take
 * in/out ref arguments, so the component may overwrite the caller's variables. The class declares
 * no fields and holds no managed state.
 */
namespace AlmeVan
{

	/// <summary>
	/// The attribute order differs from the other wrapper classes, but the effect is the same:
	/// `new` asks COM to create the class registered under this CLSID, and throws COMException if
	/// it is not registered.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.Guid("BF343983-F128-4D3A-BABF-1C3343DA7F2C"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.ComImport]
	public class CSupplierHelperClass : AlmeVan._CSupplierHelper, AlmeVan.CSupplierHelper
	{

		/// <summary>
		/// Takes a purchase id and returns the amount paid on it as a CURRENCY-scaled decimal.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809349)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal PurchasePaidAmnt([System.Runtime.InteropServices.In] int InPurcId);

		/// <summary>
		/// EndDate is required here, unlike the optional DateTo on the balance methods below.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809350)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal PurchaseBalanceAtDate([System.Runtime.InteropServices.In] int InPurcId, [System.Runtime.InteropServices.In] System.DateTime EndDate);

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809351)]
		public virtual extern bool SuppHasOpenPurcOrders([System.Runtime.InteropServices.In] int InSuppID);

		/// <summary>
		/// InSuppID is in/out by ref, so the component may change the caller's variable. Pass a
		/// copy when the original supplier id is still needed after the call.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809352)]
		public virtual extern bool SuppHasOpenRec([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int InSuppID);

		/// <summary>
		/// Both arguments are in/out. PurcType is Optional, so a C# caller may leave it out, and
		/// any value the component writes back to it is then not seen.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809353)]
		public virtual extern bool SuppHastPurcOpenExpectedRec([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int InSuppID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional] ref SyraLia.PurchaseTypeEnum PurcType);

		/// <summary>
		/// DateTo is Optional with a DateTimeConstant tick default, and ExSegmentId defaults to 0.
		/// Because DateTo comes first, passing only a segment needs a named argument, for example
		/// `GetSuppBalance(id, ExSegmentId: 3)`.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809354)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetSuppBalance([System.Runtime.InteropServices.In] int InSuppID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [System.Runtime.InteropServices.In] int ExSegmentId = 0);

		/// <summary>
		/// Takes the same optional DateTo and ExSegmentId as GetSuppBalance, but is keyed by a
		/// project id.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809355)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetSuppBalanceProj([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [System.Runtime.InteropServices.In] int ExSegmentId = 0);

		/// <summary>
		/// Unlike GetSuppBalanceProj, there is no date argument. Only the segment defaults, to 0.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809356)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetSuppHoldbackBalanceProj([System.Runtime.InteropServices.In] int ExProjId, [System.Runtime.InteropServices.In] int ExSegmentId = 0);

		/// <summary>
		/// CheckIfExist defaults to false, and that default is compiled into each call site.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809357)]
		public virtual extern int GetAccountantID([System.Runtime.InteropServices.In] bool CheckIfExist = false);

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809358)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetSuppOpenCredits([System.Runtime.InteropServices.In] int InSuppID);

		/// <summary>
		/// Returns a CSupplierPurcInfo interface for one supplier. GetLastPurcInfoProj returns the
		/// same type keyed by project instead.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809359)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CSupplierPurcInfo GetLastPurcInfo([System.Runtime.InteropServices.In] int InSuppID);

		/// <summary>
		/// Returns the supplier's last payment info as a CSupplierPmtInfo interface.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809360)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CSupplierPmtInfo GetLastPmtInfo([System.Runtime.InteropServices.In] int InSuppID);

		/// <summary>
		/// Is the project-keyed counterpart of GetLastPurcInfo.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809361)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CSupplierPurcInfo GetLastPurcInfoProj([System.Runtime.InteropServices.In] int ExProjId);

		/// <summary>
		/// Is the project-keyed counterpart of GetLastPmtInfo.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809362)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CSupplierPmtInfo GetLastPmtInfoProj([System.Runtime.InteropServices.In] int ExProjId);

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809363)]
		public virtual extern bool PurchaseHasPayments([System.Runtime.InteropServices.In] int InPurcId);

		/// <summary>
		/// Takes no record id: the caller supplies every term value, namely the three dates, the
		/// amount, the percent as a float, the delay, the term mode and DueNxtMonth. TotAmnt is
		/// converted to CURRENCY on the way in, so it cannot keep more than four decimal places or
		/// exceed that type's 64-bit range.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809364)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal PurchaseAvailableDiscount([System.Runtime.InteropServices.In] System.DateTime PurcDate, [System.Runtime.InteropServices.In] System.DateTime DueDate, [System.Runtime.InteropServices.In] System.DateTime DiscountDate, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal TotAmnt, [System.Runtime.InteropServices.In] float DiscPercent, [System.Runtime.InteropServices.In] int DiscDelay, [System.Runtime.InteropServices.In] SyraLia.TermTypeEnum TermMode, [System.Runtime.InteropServices.In] int DueNxtMonth);

		/// <summary>
		/// AmountApplied is an optional in/out CURRENCY ref. Pass a variable to receive the applied
		/// amount alongside the bool result.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809365)]
		public virtual extern bool PaymentIsApplied([System.Runtime.InteropServices.In] int InPmtId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] ref decimal AmountApplied);

		/// <summary>
		/// Takes a payment id and returns the unapplied amount as a CURRENCY-scaled decimal.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809366)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal PaymentUnappliedAmount([System.Runtime.InteropServices.In] int InPmtId);

		/// <summary>
		/// Takes the purchase id and then the supplier id. Both are ints, so reversing them still
		/// compiles.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809367)]
		public virtual extern bool IsStockReceivedForPO([System.Runtime.InteropServices.In] int InPurcId, [System.Runtime.InteropServices.In] int InSuppID);

		/// <summary>
		/// Uses the same purchase-then-supplier argument order as IsStockReceivedForPO.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809368)]
		public virtual extern bool IsStockInvoicedForReception([System.Runtime.InteropServices.In] int InPurcId, [System.Runtime.InteropServices.In] int InSuppID);

		/// <summary>
		/// Takes a SyraLia.PurchaseTypeEnum and returns an int.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809369)]
		public virtual extern int GetPurchaseTemplate([System.Runtime.InteropServices.In] SyraLia.PurchaseTypeEnum PurchaseType);

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809370)]
		public virtual extern bool SuppHasExpectedPurcOrders([System.Runtime.InteropServices.In] int InSuppID);

		/// <summary>
		/// Despite the Supp prefix, this method is keyed by InPurcId. Its optional DateTo and
		/// ExSegmentId behave as in GetSuppBalance.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809371)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetSuppHoldbackBalance([System.Runtime.InteropServices.In] int InPurcId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime DateTo, [System.Runtime.InteropServices.In] int ExSegmentId = 0);

		/// <summary>
		/// Takes a purchase id, like PurchaseHasPayments, and returns a bool.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809372)]
		public virtual extern bool PurchaseHoldbackHasPayments([System.Runtime.InteropServices.In] int InPurcId);
	}
}
