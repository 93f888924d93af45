/*
 * Runtime class for a COM key-to-item dictionary. Every member is extern InternalCall, so each
 * call passes straight to the COM object. Each DispId matches the one on IDictionary, so
 * late-bound and early-bound callers reach the same member.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Scripting
{
    /// <summary>
    /// ClassInterface None exposes only the implemented interfaces, and FCanCreate lets this class
    /// be instantiated, which is what `new Dictionary()` resolves to.
    /// </summary>
    [Guid("EE09B103-97E0-11CF-978F-00A02463E06F")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DictionaryClass : IDictionary, Dictionary
    {
        /// <summary>
        /// DispId 0 makes the indexer the default member, so d[key] reads and writes share one
        /// property; Key crosses as a VARIANT.
        /// </summary>
        [DispId(0)]
        public virtual extern object this[[In, MarshalAs(UnmanagedType.Struct)] object Key] { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, MarshalAs(UnmanagedType.Struct)] ref object Item);
        [DispId(2)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern bool Exists([In, MarshalAs(UnmanagedType.Struct)] ref object Key);
        /// <summary>
        /// Items and Keys return a plain object, so callers must cast the result themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern object Items();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Key);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern void RemoveAll();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern object Keys();
        /// <summary>
        /// DispId -4 is the standard new-enum id, which lets foreach enumerate the dictionary
        /// through this method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
