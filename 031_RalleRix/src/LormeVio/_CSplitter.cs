/*
 * Declares the COM splitter interface. It takes a container and binds two IDispatch objects as the
 * left-top and right-bottom sides. It keeps a maximum size for each SplitterPanel and receives
 * mouse down, move and up events plus resize calls. Container has get, let and set accessors that
 * share one DispId.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, TypeLibType((short) 0x10d0), Guid("C565FBEA-6CA6-414C-84E4-CF0FDA446108")]
	public interface _CSplitter
	{
		[DispId(0x68030003), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IDispatch)]
		object get_Container();

		/// <summary>
		/// let_ and set_ both take the container by reference; set_ follows VB's object-reference
		/// assignment and let_ follows its value assignment.
		/// </summary>
		[DispId(0x68030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
		void let_Container([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object p0);
		[DispId(0x68030003), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_Container([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object p0);
		[SpecialName, DispId(0x68030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int get_MaximumSize([In] LormeVio.SplitterPanel Panel);
		[DispId(0x68030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
		void set_MaximumSize([In] LormeVio.SplitterPanel Panel, [In] int p1);
		[DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Bind([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object LeftTop, [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object RightBottom);
		/// <summary>
		/// Button, Shift, x and Y match the argument list of VB form mouse events and are passed by
		/// reference, so the callee may write back to them.
		/// </summary>
		[DispId(0x6003000B), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void MouseDown([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float Y);
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000C)]
		void MouseMove([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float Y);
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000D)]
		void MouseUp([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float Y);
		[DispId(0x60030011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Resize();
	}
}
