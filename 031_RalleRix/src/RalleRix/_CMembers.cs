/*
 * Declares a dual COM interface over a collection of members. Items come in through Add and leave
 * through Remove and Clear; the collection can be looked up by source field, walked with foreach
 * and sorted by a MembersSortKey, and the whole set moves through MSXML elements.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComImport, Guid("C3890ECE-EFCD-5D49-96DC-53BEE078A68C"), TypeLibType(4304)]
    public interface _CMembers
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Takes the source field name as a BStr and returns an IMember pointer. What it returns
        /// for a name with no match is up to the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IMember get_MemberFromSourceField([In()] [MarshalAs(UnmanagedType.BStr)] string SourceField);
        /// <summary>
        /// TypeLibFunc 64 is FHidden. MarshalTypeRef names the enumerator marshaler by type instead
        /// of by an assembly string, and it still wraps IEnumVARIANT as an IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        System.Collections.IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Add([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        /// <summary>
        /// The sort order comes only from the MembersSortKey passed in; nothing is returned, so the
        /// reordering happens inside the COM collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Sort([In()] EvmeVio.MembersSortKey SortKey);
    }
}
