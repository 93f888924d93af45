/*
 * Declares a callback interface for ordering pairs of SearchItem objects. Compare returns nothing
 * and reports its result through the ref int Compare, which travels back to the caller after the
 * call.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;
using System.Runtime.CompilerServices;

namespace TLI
{
	#region CustomSort Interface
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("8B21775F-717D-11CE-AB5B-D41203C10000")]
	public interface CustomSort 
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)]
		void Compare([In, MarshalAs(UnmanagedType.Interface)] SearchItem Item1, [In, MarshalAs(UnmanagedType.Interface)] SearchItem Item2, [In, Out] ref int Compare);
	}
	#endregion
}
