/*
 * Declares managed views of COM data-format objects. IStdDataFormatsDisp is a collection of
 * DataFormat items with add, remove, clear and enumeration, and IStdDataValueDisp wraps a single
 * VARIANT value. Three ComImport classes stand for the COM objects themselves: the runtime routes
 * their extern methods to the wrapped object, and late-bound callers reach each member by its
 * DispId. StdDataFormatClass also exposes Format, UnFormat and Changed events from its COM source
 * interface.
 */
using System;
using System.Runtime.CompilerServices;
using System.Reflection;
using System.Runtime.InteropServices;

namespace StdFormat
{
	/// <summary>
	/// This is a dual interface, so member order fixes its vtable slots and reordering members
	/// would send calls to the wrong COM methods. FHidden keeps it out of object browsers.
	/// </summary>
	[Guid("99FF4676-FFC3-11D0-BD02-00C04FC2FB86")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[ComImport]
	public interface IStdDataFormatsDisp : IDataFormatsDisp, System.Collections.IEnumerable
	{
		/// <summary>
		/// DispId -4 is the standard enumerator id. The custom marshaler turns the returned
		/// IEnumVARIANT into an IEnumerator so foreach can walk the collection. The new keyword
		/// hides the IEnumerable declaration of the same method.
		/// </summary>
		[DispId(-4)]
		[TypeLibFunc((short)64)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();

		/// <summary>
		/// TypeLibFunc flag 64 is FHidden: it takes a VARIANT key and returns a BSTR, and is kept
		/// out of browsers.
		/// </summary>
		[TypeLibFunc((short)64)]
		[DispId(5)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string _ItemField([In][MarshalAs(UnmanagedType.Struct)] object Field);

		/// <summary>
		/// Index is marked Optional, so callers may leave it out and a missing VARIANT is passed in
		/// its place.
		/// </summary>
		[DispId(2)]
		void Add([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("StdFormat.DataFormat")] DataFormat pFormat, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Index);

		[DispId(3)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		[DispId(4)]
		void Clear();
	}
	/// <summary>
	/// DispId 0 on both accessors plus DefaultMember("Value") make Value the default property, so
	/// late-bound reads or assignments of the object itself go to get_Value or set_Value.
	/// </summary>
	[Guid("5DE7A180-91B1-11D0-9484-00A0C91110ED")]
	[DefaultMember("Value")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FHidden)]
	[ComImport]
	public interface IStdDataValueDisp
	{
		/// <summary>
		/// The value is passed by reference as a VARIANT pointer, so callers must supply a
		/// variable, not a literal.
		/// </summary>
		[DispId(0)]
		void set_Value([In][MarshalAs(UnmanagedType.Struct)] ref object pvar);

		[DispId(0)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_Value();
	}
	/// <summary>
	/// The ComSourceInterfaces string names the event interface and ends in a null character, as
	/// the attribute's list format needs. The runtime uses it to connect the three events below to
	/// the COM object.
	/// </summary>
	[Guid("6D835690-900B-11D0-9484-00A0C91110ED")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	[ComSourceInterfaces("StdFormat.IStdDataFormatEvents\0")]
	public class StdDataFormatClass : IStdDataFormatDisp, StdDataFormat, IStdDataFormatEvents_Event
	{
		/// <summary>
		/// InternalCall with MethodCodeType.Runtime means there is no managed body; the runtime
		/// forwards each call to the COM object through the interface that declares the member.
		/// </summary>
		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public extern virtual object get_TrueValue();
		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public extern virtual void set_TrueValue([In][MarshalAs(UnmanagedType.Struct)] ref object pvar);
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public extern virtual object get_FalseValue();
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public extern virtual void set_FalseValue([In][MarshalAs(UnmanagedType.Struct)] ref object pvar);
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public extern virtual object get_NullValue();
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public extern virtual void set_NullValue([In][MarshalAs(UnmanagedType.Struct)] ref object pvar);
        /// <summary>
        /// Handlers attach through the COM source interface named above, and the runtime manages
        /// that connection.
        /// </summary>
        public virtual extern event IStdDataFormatEvents_FormatEventHandler Format;
        public virtual extern event IStdDataFormatEvents_UnFormatEventHandler UnFormat;
        public virtual extern event IStdDataFormatEvents_ChangedEventHandler Changed;
	}

	/// <summary>
	/// FCanCreate marks the coclass as creatable, so constructing this class asks COM to create the
	/// object identified by its Guid.
	/// </summary>
	[Guid("99FF4677-FFC3-11D0-BD02-00C04FC2FB86")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class StdDataFormatsClass : System.Collections.IEnumerable, IStdDataFormatsDisp, StdDataFormats
	{
		/// <summary>
		/// This repeats the interface's enumerator signature, including DispId -4 and the custom
		/// marshaler, so the IEnumerable and IStdDataFormatsDisp views share one implementation.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc((short)64)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public extern virtual System.Collections.IEnumerator GetEnumerator();

		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc((short)64)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string _ItemField([In][MarshalAs(UnmanagedType.Struct)] object Field);

		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public extern virtual void Add([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("StdFormat.DataFormat")] DataFormat pFormat, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Index);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public extern virtual void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public extern virtual void Clear();
	}
	/// <summary>
	/// Unlike the other two classes, this one carries no FCanCreate flag. Its DefaultMember matches
	/// IStdDataValueDisp.
	/// </summary>
	[Guid("2B11E9B0-9F09-11D0-9484-00A0C91110ED")]
	[ClassInterface(ClassInterfaceType.None)]
	[DefaultMember("Value")]
	[ComImport]
	public class StdDataValueClass : IStdDataValueDisp, StdDataValue
	{
		[DispId(0)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public extern virtual void set_Value([In][MarshalAs(UnmanagedType.Struct)] ref object pvar);
		[DispId(0)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public extern virtual object get_Value();
	}
}
#pragma warning restore CS1591
