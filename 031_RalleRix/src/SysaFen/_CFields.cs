/*
 * Declares a COM collection of CField objects that can be added to, removed from, counted, indexed
 * and enumerated with foreach.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SysaFen
{
	[ComImport]
	[Guid("CC347C0F-7D87-4C94-A950-6A2213C5CC09")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface _CFields : IEnumerable
	{
		/// <summary>
		/// Field goes by reference as an interface pointer, so the COM side may replace the
		/// caller's reference.
		/// </summary>
		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void Add([In][Out][MarshalAs(UnmanagedType.Interface)] ref CField Field);

		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		/// <summary>
		/// Uses the same standard enumerator id and marshaler as _CErrors, so foreach yields each
		/// field as an object to be cast to CField.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
		int Count { get; }
		/// <summary>
		/// Index is a VARIANT, as in Remove, and the result comes back as a CField interface
		/// pointer.
		/// </summary>
		CField this[[In] object Index] { [return: MarshalAs(UnmanagedType.Interface)] get; }
	}
}
