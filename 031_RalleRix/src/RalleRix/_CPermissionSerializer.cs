/*
 * Declares a COM interface with only the XML serialize and deserialize pair, and no cloning
 * member.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [ComImport, Guid("BD48A7E3-E357-5658-953B-3D28E8FBCE8A"), TypeLibType(4304)]
    public interface _CPermissionSerializer
    {
        /// <summary>
        /// The result comes back as its own COM interface pointer, apart from whatever the ref
        /// argument holds after the call.
        /// </summary>
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        MSXML2.IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAsAttribute(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Deserialization reads from Element, which is also marshaled back out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void XMLDeserialize([In()] [Out()] [MarshalAsAttribute(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
