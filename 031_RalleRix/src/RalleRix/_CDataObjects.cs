/*
 * Declares a COM collection of CDataObject items with a count, an object-keyed indexer, add,
 * remove, clear and two sort methods. It is enumerable through the same IEnumVARIANT marshaling
 * used by the change-event interface.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace RalleRix
{
	[ComImport]
	[Guid ("A2758E6F-0F11-4022-A28F-C916F4006DD5")]
	[TypeLibType (4304)]
	public interface _CDataObjects : IEnumerable
	{
		int Count { get; }
		global::RalleRix.CDataObject this[object Index] { get; }
		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809347)]
		void Add([MarshalAs (UnmanagedType.Interface), In] CDataObject DataObject);

		/// <summary>
		/// Index is marshaled as a VARIANT, so the COM object decides which kinds of index it
		/// accepts.
		/// </summary>
		[DispId (1610809348)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		void Remove([MarshalAs (UnmanagedType.Struct), In] object Index);

		[DispId (-4)]
		[TypeLibFunc (64)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		[return: MarshalAs (UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809349)]
		void Clear();

		[DispId (1610809350)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		void Sort();

		[DispId (1610809351)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		void SortByKey();
	}
}
