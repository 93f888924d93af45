/*
 * Declares a callback interface whose Visit method receives one SearchItem and an action passed by
 * reference. Whatever the implementation stores in Action is copied back to the caller.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;
using System.Runtime.CompilerServices;

namespace TLI
{
	#region CustomFilter Interface
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("8B217760-717D-11CE-AB5B-D41203C10000")]
	public interface CustomFilter 
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)]
		void Visit([In, MarshalAs(UnmanagedType.Interface)] SearchItem Item, [In, Out] ref TliCustomFilterAction Action);
	}
	#endregion
}
