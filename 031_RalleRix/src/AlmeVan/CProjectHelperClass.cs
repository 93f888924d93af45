/*
 * Wraps a COM component that reports project figures: sales, purchases, hours and budgets, broken
 * down by project, activity, segment, date range and customer. Every method is an extern
 * InternalCall with no managed body, so the runtime forwards each call to the COM object and
 * marshals the arguments and results across. Money and hour totals return as COM CURRENCY values
 * converted to decimal. Record-like results such as demand, sale and payment info or recordsets
 * return as interface pointers that the runtime wraps for the caller. The class declares no
 * fields, so it keeps no managed state between calls.
 */
namespace AlmeVan
{

	/// <summary>
	/// ComImport with this Guid makes `new CProjectHelperClass()` ask COM to create the class
	/// registered under that CLSID, and construction throws a COMException if it is not registered.
	/// The same helper can also be obtained as a CProjectHelper from
	/// CQueriesClass.GetNewProjectHelper.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.Guid("1ED2E425-5CA8-4E81-AE70-8C9D232E95ED"), System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class CProjectHelperClass : AlmeVan._CProjectHelper, AlmeVan.CProjectHelper
	{

		/// <summary>
		/// Returns the sales total for one project. CURRENCY is a 64-bit integer scaled by 10,000,
		/// so the result keeps at most four decimal places: 1234.5 travels as 12345000 and becomes
		/// 1234.5000m.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809347)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjSales([System.Runtime.InteropServices.In] int InProjId);

		/// <summary>
		/// Takes only the project id, with no segment or date filter. Use GetProjPurchasesRange to
		/// narrow the result.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809348)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjPurchases([System.Runtime.InteropServices.In] int InProjId);

		/// <summary>
		/// Hours also travel as CURRENCY, so they have the same four-place fixed-point limit: 7.25
		/// hours travels as 72500.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809349)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjHours([System.Runtime.InteropServices.In] int InProjId);

		/// <summary>
		/// InSegmentId and both dates are Optional. A C# caller that omits InSegmentId passes 0,
		/// and an omitted date passes the tick value in DateTimeConstant. Because the dates follow
		/// the segment, giving only EndDate needs a named argument.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809350)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjSalesRange([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int InSegmentId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime StartDate, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime EndDate);

		/// <summary>
		/// Has the same parameter shape and optional defaults as GetProjSalesRange, but returns the
		/// purchases side.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809351)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjPurchasesRange([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int InSegmentId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime StartDate, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime EndDate);

		/// <summary>
		/// Has the same parameter shape as the other range methods. The hours result carries the
		/// four-decimal CURRENCY limit.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809352)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjHoursRange([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int InSegmentId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime StartDate, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.CompilerServices.DateTimeConstant(599264352000000000L)] System.DateTime EndDate);

		/// <summary>
		/// Unlike the actual-figure range methods above, all four arguments are required here. To
		/// compare budget with actual for one period, pass the same explicit dates to both calls
		/// rather than relying on the optional defaults.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809353)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjSalesBudgetRange([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int InSegmentId, [System.Runtime.InteropServices.In] System.DateTime StartDate, [System.Runtime.InteropServices.In] System.DateTime EndDate);

		/// <summary>
		/// Has the same required four-argument shape as GetProjSalesBudgetRange.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809354)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjPurchBudgetRange([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int InSegmentId, [System.Runtime.InteropServices.In] System.DateTime StartDate, [System.Runtime.InteropServices.In] System.DateTime EndDate);

		/// <summary>
		/// Has the same required four-argument shape as the other budget range methods. The hours
		/// result is CURRENCY-scaled.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809355)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjHoursBudgetRange([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int InSegmentId, [System.Runtime.InteropServices.In] System.DateTime StartDate, [System.Runtime.InteropServices.In] System.DateTime EndDate);

		/// <summary>
		/// The arguments run GL account, account type, project, activity, which differs from
		/// GetProjectActivitySales (project, activity, GL account). All four are ints, so a swapped
		/// argument still compiles and silently queries something else.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809357)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjectActivityActualAmount([System.Runtime.InteropServices.In] int InGLAcctId, [System.Runtime.InteropServices.In] int InAcctTypeId, [System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int InActivityID);

		/// <summary>
		/// Returns a CProjDemInfo interface rather than a value. Note the order here is project,
		/// then customer, then activity.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809358)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CProjDemInfo GetProjectCustActivityLastDemand([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int ExCustId, [System.Runtime.InteropServices.In] int InActivityID);

		/// <summary>
		/// The string crosses as a BSTR. The marshaler copies it into a managed string and frees
		/// the BSTR, so the caller owns nothing unmanaged.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809359)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		public virtual extern string GetActivityDescription([System.Runtime.InteropServices.In] int ActivityId);

		/// <summary>
		/// Takes the customer first and then the project, the reverse of
		/// GetProjectCustActivityLastDemand.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809360)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CCustSaleInfo GetProjectLastSaleInfo([System.Runtime.InteropServices.In] int ExCustId, [System.Runtime.InteropServices.In] int InProjId);

		/// <summary>
		/// Takes customer then project, matching GetProjectLastSaleInfo. The balance is
		/// CURRENCY-scaled.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809361)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjectCustHoldbackBalance([System.Runtime.InteropServices.In] int InCustId, [System.Runtime.InteropServices.In] int InProjId);

		/// <summary>
		/// Uses the same customer-then-project order as GetProjectLastSaleInfo, but returns payment
		/// info as a CCustPmtInfo interface.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809362)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CCustPmtInfo GetProjectLastPaymentInfo([System.Runtime.InteropServices.In] int ExCustId, [System.Runtime.InteropServices.In] int InProjId);

		/// <summary>
		/// Criterias is an in/out BSTR passed by ref, so the component may replace it and the
		/// caller's variable can hold a different string afterwards. When omitted,
		/// DefaultParameterValue supplies "".
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809363)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjectActivityCurrentEarnings([System.Runtime.InteropServices.In] int ExGLAcctId, [System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int ExActivityId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(""), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Criterias);

		/// <summary>
		/// Returns a SysaFen.CRecordset interface pointer, wrapped for the caller. Customer comes
		/// before project, as in GetProjectCustHoldbackBalance.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809364)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern SysaFen.CRecordset GetProjectCustomerInvoices([System.Runtime.InteropServices.In] int InCustId, [System.Runtime.InteropServices.In] int InProjId);

		/// <summary>
		/// The order is project, activity, GL account. Compare GetProjectActivityActualAmount,
		/// which starts with the GL account.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809365)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjectActivitySales([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int InActivityID, [System.Runtime.InteropServices.In] int InGLAcctId);

		/// <summary>
		/// Uses the same project, activity, GL account order as GetProjectActivitySales.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809366)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjectActivityPurchases([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int InActivityID, [System.Runtime.InteropServices.In] int InGLAcctId);

		/// <summary>
		/// The C# defaults (CurrencyId 0, IsCurrencyFilter true, InvoiceCriterias "") are compiled
		/// into each call site. Changing them here only affects callers once they are recompiled.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809367)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetTotalEarningsOfInvoiceType([System.Runtime.InteropServices.In] int InvoiceId, [System.Runtime.InteropServices.In] System.DateTime DateFrom, [System.Runtime.InteropServices.In] System.DateTime DateTo, [System.Runtime.InteropServices.In] int CurrencyId = 0, [System.Runtime.InteropServices.In] bool IsCurrencyFilter = true, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string InvoiceCriterias = "");

		/// <summary>
		/// DateFiscYearStart is required. Criterias is optional and in/out like the one in
		/// GetProjectActivityCurrentEarnings, but unlike that one it declares no
		/// DefaultParameterValue.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809368)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public virtual extern System.Decimal GetProjectTotalRetaining([System.Runtime.InteropServices.In] System.DateTime DateFiscYearStart, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Criterias);

		/// <summary>
		/// Returns a plain bool. CProjectQueriesClass.ProjectActivityHasTransactions takes the same
		/// kind of project and activity ids but returns a recordset instead.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809369)]
		public virtual extern bool IsProjectActivityHasTransaction([System.Runtime.InteropServices.In] int InProjId, [System.Runtime.InteropServices.In] int InActivityID);
	}
}
