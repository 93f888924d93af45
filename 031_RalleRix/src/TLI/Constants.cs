/*
 * Declares the COM-imported dual collection that hands out ConstantInfo objects. Callers can reach
 * them by position through the default indexer, by type info number, by name, or by walking
 * GetEnumerator. Count and all indexes are 16-bit shorts, so no position above short.MaxValue can
 * be requested.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;
using System.Collections;
using System.Runtime.CompilerServices;

namespace TLI
{
	#region Constants
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("8B21774C-717D-11CE-AB5B-D41203C10000")]
	public interface Constants : _BaseTypeInfos
	{
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(1610743808)]
		[return:MarshalAs(UnmanagedType.Interface)] TypeInfos Me();

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), DispId(1610743809)]
		void _placeholder_destructor();

		/// <summary>
		/// DispId -4 is the standard new-enum member. The custom marshaler wraps the COM
		/// IEnumVARIANT as a .NET IEnumerator, so foreach can walk the items.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return:MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]IEnumerator GetEnumerator();

		[DispId(1610743811)]
		short Count
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)]
			get;
		}

		/// <summary>
		/// Whether positions start at 0 or 1 is decided by the COM object, not by this declaration.
		/// </summary>
		[DispId(0)]
		ConstantInfo this[[In] short Index]
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
			[return:MarshalAs(UnmanagedType.Interface)] get;
		}

		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1610809345)]
		[return:MarshalAs(UnmanagedType.Interface)] ConstantInfo get_IndexedItem([In] short TypeInfoNumber);

		/// <summary>
		/// The name is passed by reference as an in/out BSTR, so the argument must be a variable.
		/// Whatever the COM side leaves in it is copied back after the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1610809346)]
		[return:MarshalAs(UnmanagedType.Interface)] ConstantInfo get_NamedItem([In, Out, MarshalAs(UnmanagedType.BStr)] ref string TypeInfoName);
	}
	#endregion
}
