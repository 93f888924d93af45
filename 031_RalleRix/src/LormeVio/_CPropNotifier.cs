/*
 * Declares a COM notifier whose SetAdvise takes an IDispatch object by reference and reports the
 * outcome as a bool, while Unadvise takes no argument at all.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, Guid("7AAB2D5F-55E4-4A41-B5E8-325699464B90"), TypeLibType((short) 0x10d0)]
	public interface _CPropNotifier
	{
		// Methods

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
		bool SetAdvise([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Object);
		[DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Unadvise();
	}
}
