/*
 * Declares a COM interface, found by its GUID, whose methods have no managed body; each call goes
 * through the runtime to the COM object under its dispatch ID. Subclass and UnSubclass each take
 * an ISubclass object by reference together with a window handle passed as a 32-bit int.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace PelbeVan
{
	[ComImport]
	[Guid("7BA2D281-93D6-4B1D-B910-8F058AD2A194")]
	[TypeLibType(16)]
	public interface GSubclass___v1
	{
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		object Subclass([In][Out][MarshalAs(UnmanagedType.Interface)] ref ISubclass ObjSubclass, [In] int hWnd);

		[DispId(1610809345)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		object UnSubclass([In][Out][MarshalAs(UnmanagedType.Interface)] ref ISubclass ObjSubclass, [In] int hWnd);

		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		int CallOldWindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);

		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		short LoWord([In][Out] ref int DWord);

		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		short HiWord([In][Out] ref int DWord);

		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		string MsgToText([In] int Code);

		[DispId(1610809356)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool IsDebuggingEnvironement();
	}
}
