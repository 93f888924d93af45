/*
 * Wraps a COM component with two project queries that return SysaFen.CRecordset interfaces instead
 * of totals. Both are extern InternalCall members, so each call is forwarded to the COM object
 * created from the CLSID in the attributes.
 */
namespace AlmeVan
{

	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.Guid("39638DEE-7850-4823-B687-F29B7422AC43"), System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class CProjectQueriesClass : AlmeVan._CProjectQueries, AlmeVan.CProjectQueries
	{

		/// <summary>
		/// Takes the date range as two required arguments and returns the hours transactions as a
		/// recordset interface.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809346)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern SysaFen.CRecordset OpenProjectHoursTransactions([System.Runtime.InteropServices.In] int ExProjId, [System.Runtime.InteropServices.In] System.DateTime DateFrom, [System.Runtime.InteropServices.In] System.DateTime DateTo);

		/// <summary>
		/// ExActivityId is an optional in/out ref, so the component may write a different activity
		/// id back into the caller's variable.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809347)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern SysaFen.CRecordset ProjectActivityHasTransactions([System.Runtime.InteropServices.In] int ExProjId, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional] ref int ExActivityId);
	}
}
