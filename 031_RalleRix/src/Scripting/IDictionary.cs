/*
 * Dual COM interface for a key-to-item dictionary. Each member has a fixed DispId, so late-bound
 * callers reach it by number. Early-bound callers reach it by vtable position, which follows
 * declaration order. DictionaryClass repeats the same ids.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Scripting
{
    [ComImport, Guid("42C642C1-97E1-11CF-978F-00A02463E06F"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IDictionary : IEnumerable
    {
        [DispId(0)]
        object this[[In, MarshalAs(UnmanagedType.Struct)] object Key] { get; set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void Add([In, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, MarshalAs(UnmanagedType.Struct)] ref object Item);
        /// <summary>
        /// Count is a read-only property here, while _Collection in VBA exposes Count as a method.
        /// </summary>
        [DispId(2)]
        int Count { get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        bool Exists([In, MarshalAs(UnmanagedType.Struct)] ref object Key);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        object Items();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Key);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void RemoveAll();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        object Keys();
        /// <summary>
        /// new hides IEnumerable.GetEnumerator, so foreach over an IDictionary uses this
        /// COM-marshaled one at the new-enum DispId -4.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        new IEnumerator GetEnumerator();
    }
}
