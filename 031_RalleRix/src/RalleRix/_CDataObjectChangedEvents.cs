/*
 * Declares a COM interface that pushes entries built from a data object ID, a source form ID, a
 * reason and a row ID, and pops them back as CDataObjectChangedEvent objects. It also offers
 * ProcessNext, ProcessAll and Clear, and can be enumerated from managed code.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using UCOMIConnectionPoint = System.Runtime.InteropServices.ComTypes.IConnectionPoint;
namespace RalleRix
{
	[ComImport]
	[Guid ("F1EE2FD0-792D-4736-9DED-22D95A710DE3")]
	[TypeLibType (4304)]
	public interface _CDataObjectChangedEvents : IEnumerable
	{
		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809346)]
		void ProcessNext();

		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809347)]
		void ProcessAll();

		[DispId (1610809348)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		[return: MarshalAs (UnmanagedType.Interface)]
		CDataObjectChangedEvent Pop();

		/// <summary>
		/// DispId -4 marks the COM enumeration member, and the custom marshaler wraps the returned
		/// IEnumVARIANT as an IEnumerator, so foreach works. The new modifier hides the IEnumerable
		/// method so that calls go through this marshaled version.
		/// </summary>
		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (-4)]
		[TypeLibFunc (64)]
		[return: MarshalAs (UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		[DispId (1610809349)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		void Push([In][MarshalAs (UnmanagedType.BStr)] string DataObjectId, [In][MarshalAs (UnmanagedType.BStr)] string SourceFormID, [In] DataObjectChangedReason Reason, [In] int RowID);

		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809350)]
		void Clear();
	}
}
