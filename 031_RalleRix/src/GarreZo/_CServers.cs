/*
 * Declares the COM collection of server objects, with members to add, remove, clear, display,
 * load, delete by ID and notify servers. Because it extends IEnumerable with an enumeration
 * member, managed code can foreach over the collection directly.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using VBA;

namespace GarreZo
{
	[Guid("9C80ED97-69BD-4E68-BA92-00ED43D17C17")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CServers : IEnumerable
	{
		/// <summary>
		/// DispId -4 is the standard COM enumerator id. The custom marshaler wraps the returned
		/// IEnumVARIANT as an IEnumerator, and the new keyword hides IEnumerable.GetEnumerator so
		/// that foreach binds here.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Add([In] [MarshalAs(UnmanagedType.Interface)] CServer Item);

		/// <summary>
		/// Index is marshaled as a VARIANT, so the COM side receives whatever key type the caller
		/// passes.
		/// </summary>
		[DispId(1610809347)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Remove([In] [MarshalAs(UnmanagedType.Struct)] object Index);

		[DispId(1610809348)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Clear();

		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Display();

		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Load();

		[DispId(1610809351)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Delete([In] int ID);

		[DispId(1610809352)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void NotifyServers([In] [MarshalAs(UnmanagedType.Interface)] Collection List);
	}
}
