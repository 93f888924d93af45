using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	/// <summary>
	/// Returns an int rather than a bool, so callers should compare against the values the library
	/// uses, not assume 0 or 1.
	/// </summary>
	[ComImport, Guid("7B0013C7-D481-4FB3-8A92-219B8ABAB58B"), TypeLibType((short) 0x10d0)]
	public interface _CSecurity
	{
		[DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int IsAdministrator();
	}
}
