/*
 * Wraps a COM collection of members that can be serialized to MSXML, looked up by index or by
 * source field, enumerated with foreach, sorted and edited. Element access and enumeration are
 * both forwarded to the COM object.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("7EFEF250-B030-4758-BA2A-59A4460A723A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMembersClass : _CMembers, CMembers, LormeVio._IXMLSerializable, EvmeVio._IMembers {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        /// <summary>
        /// SpecialName marks this as a property accessor, so source-field lookup is reachable both
        /// as this accessor and as the MemberFromSourceField method below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName()]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMember get_MemberFromSourceField([In()] [MarshalAs(UnmanagedType.BStr)] string SourceField);
        
        /// <summary>
        /// The custom marshaler turns the COM enumerator into a managed IEnumerator, which is what
        /// lets foreach walk the collection. Flag 64 (FHidden) hides the member in the type
        /// library.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        
        /// <summary>
        /// Index is marshaled as a VARIANT, so a boxed number or a string can be passed; which
        /// kinds are accepted is decided by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Sort([In()] EvmeVio.MembersSortKey SortKey);
        /// <summary>
        /// DispId 0 makes the indexer the default member, so late-bound callers reach items without
        /// naming it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        public virtual extern global::EvmeVio.IMember this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern global::EvmeVio.IMember MemberFromSourceField(string SourceField);
    }
}
