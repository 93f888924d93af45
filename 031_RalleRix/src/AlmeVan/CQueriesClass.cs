/*
 * Wraps a COM component whose members each hand back a helper interface: inventory, general
 * ledger, customer, supplier, project, employee, transaction, term and tax. These are the entry
 * points from which the other helpers are reached, for example GetNewProjectHelper yields the
 * CProjectHelper that CProjectHelperClass implements, and GetNewSupplierHelper yields the
 * CSupplierHelper that CSupplierHelperClass implements. Every member is an extern InternalCall
 * with no managed body and no parameters. Each call crosses into the COM object, which supplies
 * the returned interface pointer for the runtime to wrap.
 */
namespace AlmeVan
{

	/// <summary>
	/// Constructing this class asks COM to create the component registered under this Guid. If that
	/// class is not registered, construction throws a COMException.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.Guid("EE34512E-9493-4BBD-B37C-FD826E7DE021"), System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class CQueriesClass : AlmeVan._CQueries, AlmeVan.CQueries
	{

		/// <summary>
		/// The result is marshaled as an interface pointer and comes back wrapped as a
		/// CInventoryHelper.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809351)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CInventoryHelper GetNewInventoryHelper();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809352)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CGeneralLedgerHelper GetNewGeneralLedgerHelper();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809353)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CCustomerHelper GetNewCustomerHelper();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809354)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CSupplierHelper GetNewSupplierHelper();

		/// <summary>
		/// Returns the interface implemented by CProjectHelperClass. Callers can use this factory
		/// instead of constructing that class directly.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809355)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CProjectHelper GetNewProjectHelper();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809356)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CEmployeeHelper GetNewEmployeeHelper();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809357)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CTrxRecHelper GetNewTrxRecHelper();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809358)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CTermHelper GetNewTermHelper();

		/// <summary>
		/// Like every other member here, it takes no arguments and returns an interface pointer
		/// wrapped by the runtime.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809359)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern AlmeVan.CTaxHelper GetNewTaxHelper();
	}
}
