/*
 * Declares a COM dual interface that builds a BSTR criteria string for an EvmeVio.ISection.
 * Initialize takes an int ID and an optional SysaFen.CConnection. GetCriteria's signature carries
 * neither, so they reach the object only through Initialize.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("52A5429B-8E35-4EBF-B445-A82AF64D1B4C")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncDataFilters
	{
		/// <summary>
		/// Connection is optional, and with IDispatchConstant an omitted argument is sent as a null
		/// IDispatch.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809348)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void Initialize([System.Runtime.InteropServices.In()] int ID, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)][System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);

		[System.Runtime.InteropServices.DispId(1610809349)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string GetCriteria([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section);
	}
}
