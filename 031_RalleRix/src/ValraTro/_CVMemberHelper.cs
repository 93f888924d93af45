/*
 * COM interface that CVMemberHelperClass implements; it has the same three methods under the same
 * dispatch IDs. CreateVirtualMemberWithSource returns an IMember and takes its section events and
 * source member by reference, so the callee may replace either.
 */
using EvmeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[ComImport]
	[Guid("242D1E2D-0020-4376-B1D7-6EF0B7DCD645")]
	[TypeLibType(4304)]
	public interface _CVMemberHelper
	{
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		IMember CreateVirtualMemberWithSource([In][Out][MarshalAs(UnmanagedType.Interface)] ref CSectionEvents SectionEvents, [In][Out][MarshalAs(UnmanagedType.Interface)] ref IMember Source, [In][MarshalAs(UnmanagedType.BStr)] string MemberName, [In] VirtualMemberType MemberType);

		[DispId(1610809345)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void Release();

		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void ClearMemberCache([In] bool CurrentOnly = false);
	}
}
