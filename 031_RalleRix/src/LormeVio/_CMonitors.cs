/*
 * Declares the COM interface that the runtime binds by this IID, so managed code reaches the
 * monitor lookup, form centring and refresh calls through COM. The CLR supplies every body, and
 * declaration order fixes the vtable slots, so members must not be reordered.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, Guid("446EE24F-3CA6-428A-8327-093DF81321DB"), TypeLibType((short) 0x10d0)]
	public interface _CMonitors
	{
		/// <summary>
		/// Both ints are passed by reference, so the callee may write new values back into the
		/// caller's variables.
		/// </summary>
		[DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int GetMonitorFromWindow([In, Out] ref int hWnd, [In, Out] ref int dwFlags);
		[DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		bool CenterFormOnMonitor([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object FormToCenter, [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object ReferenceForm, [In] int ReferenceX = 1, [In] int ReferenceY = 1);
		[DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int GetMonitorFromXYPoint([In, Out] ref int x, [In, Out] ref int Y, [In, Out] ref int dwFlags);
		[DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Refresh();
	}
}
