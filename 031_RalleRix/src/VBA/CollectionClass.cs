/*
 * Binds a COM collection class so that managed code can create it with new and call it through the
 * interfaces it lists. Each method is an extern call the runtime routes to the COM object, and
 * enumeration goes through a custom marshaler.
 */
namespace VBA;

using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

/// <summary>
/// Because the class is ComImport with a Guid, new CollectionClass() creates the COM object from
/// that CLSID. DefaultMember marks Item as the default member for late-bound callers.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
[DefaultMember("Item")]
[Guid("a4c4671c-499f-101b-bb78-00aa00383cbb")]
public class CollectionClass : _Collection, Collection, IEnumerable
{
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public extern virtual object Item([In][MarshalAs(UnmanagedType.Struct)] ref object Index);
    /// <summary>
    /// Item, Key, Before and After all cross as VARIANTs by reference; the last three are marked
    /// Optional.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1)]
    public extern virtual void Add([In][MarshalAs(UnmanagedType.Struct)] ref object Item, [In][Optional][MarshalAs(UnmanagedType.Struct)] ref object Key, [In][Optional][MarshalAs(UnmanagedType.Struct)] ref object Before, [In][Optional][MarshalAs(UnmanagedType.Struct)] ref object After);
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(2)]
    public extern virtual int Count();
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(3)]
    public extern virtual void Remove([In][MarshalAs(UnmanagedType.Struct)] ref object Index);
    /// <summary>
    /// DispId -4 marks the enumerator member, and the custom marshaler wraps the returned
    /// IEnumVARIANT as an IEnumerator, so foreach can walk the collection.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie = "", MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public extern virtual IEnumerator GetEnumerator();
}
