/*
 * Declares a COM collection of CParameter objects that managed code can walk with foreach, add to
 * either as an object or as a name and value, remove from, fill from a TLI.Parameters list, and
 * index through its default member. Keys and indexes are passed as VARIANTs, so the COM side
 * decides which types they accept.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.CustomMarshalers;

namespace LormeVio
{
	[ComImport, Guid("84038A88-8CB5-413F-94A6-02D42160CB89"), TypeLibType((short) 0x10d0)]
	public interface _CParameters : IEnumerable
	{
		// Methods

		[DispId(-4), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		[DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Add([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CParameter Parameter);

		[DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void AddParameter([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);

		[DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Remove([In, MarshalAs(UnmanagedType.Struct)] object Key);

		/// <summary>
		/// Params is passed by reference, so the callee may replace the caller's TLI.Parameters
		/// reference.
		/// </summary>
		[DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Load([In, Out, MarshalAs(UnmanagedType.Interface)] ref TLI.Parameters Params);

		/// <summary>
		/// DispId 0 makes this the default member, so a late-bound call that gives only an index
		/// reaches this getter.
		/// </summary>
		[DispId(0)]
		LormeVio.CParameter this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [return: MarshalAs(UnmanagedType.Interface)] get; }
	}
}
