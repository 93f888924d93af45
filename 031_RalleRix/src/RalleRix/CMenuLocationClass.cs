/*
 * Wraps a COM menu location object that exposes its location string, availability and condition
 * checks, cloning, and XML serialization through MSXML elements.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("E317DC32-A269-415E-AF59-021F7BBAD991")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMenuLocationClass : _CMenuLocation, CMenuLocation, LormeVio._IXMLSerializable {
        /// <summary>
        /// Location has only a getter here, so managed code cannot change it through this class.
        /// </summary>
        public virtual extern string Location { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern bool IsAvailable();
        
        /// <summary>
        /// Returns a CMenuLocation interface, the same type that CMenuLocationsClass.Add accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuLocation GetClone();
        
        /// <summary>
        /// Takes no arguments, so whatever it evaluates comes from state held inside the COM
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern bool EvaluateCondition();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
