/*
 * Wraps a COM collection of menu locations. Items are added either as existing objects or from
 * caption, location and optional condition strings, and are removed by a VARIANT index. The
 * collection can also be enumerated, cleared, cloned and serialized to MSXML.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Listing IEnumerable lets C# foreach use GetEnumerator directly.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("FC858413-4CF7-4C26-8712-1F4DD596E6A6")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMenuLocationsClass : _CMenuLocations, CMenuLocations, LormeVio._IXMLSerializable, System.Collections.IEnumerable {
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern void Add([In()] [MarshalAs(UnmanagedType.Interface)] CMenuLocation MenuLocation);
        
        /// <summary>
        /// Takes the three strings and returns a CMenuLocation interface, whereas Add takes an
        /// existing CMenuLocation and returns nothing. Condition is optional and passed in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuLocation AddMenuLocation(
                        [In()] [MarshalAs(UnmanagedType.BStr)] string Caption, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string Location, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Condition);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// DispId -4 is the standard COM identifier for a new enumerator, and the custom marshaler
        /// converts the returned IEnumVARIANT into a managed IEnumerator. The member is hidden in
        /// the type library.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Returns the copy as CMenuLocations, the collection interface, not as this class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuLocations GetClone();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
