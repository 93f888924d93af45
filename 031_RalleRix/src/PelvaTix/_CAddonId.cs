/*
 * Declares the COM interface of the add-on identifier object, which offers a revision increment
 * and conversion to and from an XML DOM element.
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
    /// CAddonId uses the same Guid; with no InterfaceType attribute the interface is dual, and its
    /// vtable slots follow declaration order.
    /// </summary>
    [ComImport, Guid("B5196FBC-473F-5EAB-9FB0-B8C824DCC8F4"), TypeLibType(4304)]
    public interface _CAddonId
    {
        /// <summary>
        /// IncrementRevision takes the first slot, so adding a member above this line would shift
        /// every slot below it and misroute existing calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void IncrementRevision();
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void XMLDeserialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }
}
