/*
 * Early-bound COM interface of a collection. Item and Remove take an index or key VARIANT by
 * reference, and Add takes the item plus optional Key, Before and After. Count is a method, and
 * GetEnumerator turns the COM enumerator into a .NET IEnumerator.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Reflection;

namespace VBA
{
    /// <summary>
    /// Shares its IID with Collection. 4304 is the Dispatchable, NonExtensible, Dual and Hidden
    /// flags, and vtable slots follow member order.
    /// </summary>
    [ComImport, Guid("F96C49BD-B92C-591E-AC67-EBE1A1EA12C3"), TypeLibType(4304)]
    public interface _Collection
    {
        /// <summary>
        /// DispId 0 makes Item the default member. InternalCall with MethodCodeType Runtime means
        /// the runtime supplies the call and there is no managed body.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Item([In][MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Key, Before and After are optional ref VARIANTs; when a C# caller omits them, a missing
        /// value is passed in their place.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1)]
        void Add([In][MarshalAs(UnmanagedType.Struct)] ref object Item, [In][Optional][MarshalAs(UnmanagedType.Struct)] ref object Key, [In][Optional][MarshalAs(UnmanagedType.Struct)] ref object Before, [In][Optional][MarshalAs(UnmanagedType.Struct)] ref object After);
        /// <summary>
        /// Count is a method here, so callers write Count() rather than reading a property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(2)]
        int Count();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(3)]
        void Remove([In][MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// The custom marshaler wraps the COM enumerator returned at the new-enum DispId -4 in an
        /// IEnumerator, which foreach then walks.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie = "", MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
}
