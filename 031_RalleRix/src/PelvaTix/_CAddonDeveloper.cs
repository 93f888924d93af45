/*
 * Declares the COM interface through which the developer object converts itself to and from an XML
 * DOM element.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    /// <summary>
    /// No InterfaceType attribute is given, so the runtime treats the interface as dual, and its
    /// methods take vtable slots in declaration order.
    /// </summary>
    [ComImport, Guid("53903198-8A35-5BC5-8BC8-AF5CD2A1A056"), TypeLibType(4304)]
    public interface _CAddonDeveloper
    {
        /// <summary>
        /// Slot order matters: moving XMLSerialize below XMLDeserialize would make each call reach
        /// the other native method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void XMLDeserialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }
}
