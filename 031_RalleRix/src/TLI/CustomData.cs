/*
 * Declares two COM-imported dual interfaces for custom data attached to type-library items.
 * CustomData pairs a GUID string with a value. CustomDataCollection groups such entries, reachable
 * by short index, through Count, or by enumeration; ConstantInfo and DeclarationInfo hand one out
 * through their CustomDataCollection property. All members are InternalCall, so each call goes
 * straight to the COM object in declaration order.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;
using System.Collections;
using System.Runtime.CompilerServices;

namespace TLI
{
	#region CustomData Interface
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("8B217763-717D-11CE-AB5B-D41203C10000")]
	public interface CustomData 
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[return:MarshalAs(UnmanagedType.Interface)] CustomData Me();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		void _placeholder_destructor();

		[DispId(1610743810)]
		string GUID
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743810)]
			[return:MarshalAs(UnmanagedType.BStr)] get;
		}

		/// <summary>
		/// UnmanagedType.Struct on an object return means the value arrives as a VARIANT. Its .NET
		/// type therefore depends on what the COM side stored.
		/// </summary>
		[DispId(1610743811)]
		object Value
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)]
			[return:MarshalAs(UnmanagedType.Struct)] get;
		}
	}
	#endregion

	#region CustomDataCollection Interface
	/// <summary>
	/// Deriving from IEnumerable lets foreach use the GetEnumerator declared below, whose custom
	/// marshaler turns the COM IEnumVARIANT into a .NET enumerator.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("8B217764-717D-11CE-AB5B-D41203C10000")]
	public interface CustomDataCollection : System.Collections.IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(1610743808)]
		[return:MarshalAs(UnmanagedType.Interface)] CustomDataCollection Me();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		void _placeholder_destructor();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return:MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]IEnumerator GetEnumerator();

		/// <summary>
		/// The indexer takes DispId 0, so it is the default member. Whether positions start at 0 or
		/// 1 is decided by the COM side.
		/// </summary>
		[DispId(0)]
		CustomData this[[In] short Index]
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
			[return:MarshalAs(UnmanagedType.Interface)] get;
		}

		/// <summary>
		/// Count uses DispId 1610743812, following the slots taken by GetEnumerator and the
		/// indexer.
		/// </summary>
		[DispId(1610743812)]
		short Count
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)]
			get;
		}
	}
	#endregion
}
