/*
 * Declares a COM dual interface for object-level sync filtering. Initialize receives an ID and an
 * optional connection. Selected and ResendAll each answer yes or no for one object named by a GUID
 * string. ResetResendAll takes a relation ID with its own optional connection.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("2A2F4360-0C99-4DCE-A728-B9FBA51879FB")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncObjectFilters
	{
		/// <summary>
		/// Connection is optional but, unlike the Connection parameter of
		/// _CSyncDataFilters.Initialize, has no IDispatchConstant attribute.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809345)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void Initialize([System.Runtime.InteropServices.In()] int ID, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] SysaFen.CConnection Connection);

		/// <summary>
		/// ObjectGuid is passed as BSTR text and is not parsed on the .NET side.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809346)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool Selected([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ObjectGuid);

		[System.Runtime.InteropServices.DispId(1610809347)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool ResendAll([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ObjectGuid);

		/// <summary>
		/// Because ResetResendAll accepts its own optional connection, it can be given a connection
		/// other than the one passed to Initialize.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809348)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void ResetResendAll([System.Runtime.InteropServices.In()] int RelationId, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] SysaFen.CConnection Connection);
	}
}
