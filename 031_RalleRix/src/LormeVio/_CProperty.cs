/*
 * Declares a COM property object whose Value is its default member. All three accessors share
 * DispId 0, the default-member ID, and they follow VB's split between Let, which assigns a value,
 * and Set, which assigns an object reference.
 */
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, DefaultMember("Value"), Guid("445CE46E-471C-44AC-9C24-04E9E824D364"), TypeLibType((short) 0x10d0)]
	public interface _CProperty
	{
		[DispId(0x0), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
		object get_Value();

		[DispId(0x0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
		void let_Value([In, Out, MarshalAs(UnmanagedType.Struct)] ref object p0);
		[DispId(0x0), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_Value([In, Out, MarshalAs(UnmanagedType.Struct)] ref object p0);
	}
}
