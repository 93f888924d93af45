/*
 * Binds a COM data object that can be saved to and loaded from XML. Save and LoadFromXML work with
 * whole XML strings, while XMLSerialize and XMLDeserialize work with MSXML DOM elements. ID, Name
 * and the Sections collection are read-only views into the same object.
 */
namespace RalleRix {
    using System;
    using System.Runtime.InteropServices;
    using MSXML2;
    using LormeVio;
    
    
    /// <summary>
    /// Implementing _IXMLSerializable lets the object be passed wherever that interface's DOM-based
    /// serialization is expected.
    /// </summary>
    [ComImport()]
    [Guid("87B32508-C9FC-4E6A-9010-85EEBD747E45")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class CDataObjectClass : _CDataObject, CDataObject, _IXMLSerializable {
        
        // Methods
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Save();
        
        /// <summary>
        /// XML is passed by ref as an in/out BSTR, so the caller's string variable may be replaced.
        /// The bool reports whether loading succeeded.
        /// </summary>
        [DispId(1610809357)]
        public virtual extern bool LoadFromXML([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string XML);
        
        [DispId(1610809358)]
        public virtual extern bool IsCustomized();
        
        /// <summary>
        /// The element is in/out and a DOM element is also returned, so callers should use the
        /// returned reference.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        
        /// <summary>
        /// The element is passed by ref, so the COM side may swap the caller's reference.
        /// </summary>
        public virtual extern void XMLDeserialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// ID, Name and Sections have getters only and forward each read to the COM object.
        /// </summary>
        public virtual extern string ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISections Sections { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
