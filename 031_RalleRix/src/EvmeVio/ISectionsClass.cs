/*
 * Exposes a COM-created section collection to .NET. Every member is an extern InternalCall with no
 * managed body, so the runtime forwards each call to the COM object registered under the class
 * GUID. The class interface is suppressed, so callers reach the members through the implemented
 * _ISections and ISections interfaces, or through IEnumerable, whose GetEnumerator lets foreach
 * walk the sections. Sections go in through Add and come out through Remove, Clear, the indexer,
 * Header and the nested Details collection.
 */
namespace EvmeVio
{

    /// <summary>
    /// Class ISectionsClass.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("3912361E-DD64-47CC-8BA8-8329C6988561")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class ISectionsClass : EvmeVio._ISections, EvmeVio.ISections, global::System.Collections.IEnumerable
    {
        /// <summary>
        /// Read-only; the value is fetched from the COM object on each read and is not kept in any
        /// managed field.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Adds the specified section.
        /// </summary>
        /// <param name="Section">The section.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        public virtual extern void Add([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section);

        /// <summary>
        /// Late-bound callers find this method by DispId 1610809349, which sits between Add's and
        /// Remove's, so the number must keep matching the COM type library.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        public virtual extern void Clear();

        /// <summary>
        /// Index is marshaled as a VARIANT (UnmanagedType.Struct), so the object type lets callers
        /// pass whatever kind of key the COM side accepts, the same as with the indexer below.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// DispId -4 is the standard COM new-enumerator id; the custom marshaler wraps the COM
        /// enumerator as a .NET IEnumerator, which is what lets foreach run over this collection.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50" +
            "a3a")]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Returns another ISections rather than a plain list, so detail sections support the same
        /// Add, Remove, indexer and enumeration calls.
        /// </summary>
        public virtual extern global::EvmeVio.ISections Details { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Header { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Read-only indexer; the key travels as an object, the same as Remove's Index parameter.
        /// </summary>
        public virtual extern global::EvmeVio.ISection this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
