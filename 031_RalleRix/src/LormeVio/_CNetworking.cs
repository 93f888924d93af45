/*
 * Exposes one COM call that takes a file path as a BSTR and returns a BSTR; the two optional
 * by-reference strings let the callee hand extra results back to the caller.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, Guid("40957B5F-26EF-4601-A8DD-8A117DEE8194"), TypeLibType((short) 0x10d0)]
	public interface _CNetworking
	{
		[DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.BStr)]
		string GetUniversalName([In, MarshalAs(UnmanagedType.BStr)] string FilePath, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string ConnectionName, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string RemainingPath);
	}
}
