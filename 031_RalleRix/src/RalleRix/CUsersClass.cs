/*
 * Wraps a COM collection of CUser objects: as with the user class, each member is an extern stub
 * whose work is done by the unmanaged object. Items are added, inserted at a position, removed by
 * index, sorted, cleared, or filled by Load, which takes an optional progress callback and returns
 * a success flag.
 */
namespace RalleRix
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("303D1435-CD2A-485B-9ADF-3F499E2180B9"), TypeLibType((short) 2), ComImport, ClassInterface((short) 0)]
    public class CUsersClass : _CUsers, CUsers, IEnumerable
    {
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The index is typed object, so it is passed as a VARIANT and the COM side decides how to
        /// interpret it.
        /// </summary>
        public virtual extern global::RalleRix.CUser this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        public virtual extern void DisplayConnections();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] CUser User);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        public virtual extern void AddIndex([In, MarshalAs(UnmanagedType.Interface)] CUser User, [In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM and flag 0x40 hides the member in the type library; the
        /// custom marshaler turns the returned IEnumVARIANT into an IEnumerator, which lets foreach
        /// walk the collection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")][TypeLibFunc((short) 0x40), DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IEnumerator GetEnumerator();
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        public virtual extern bool Load([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Sort();
    }
}
