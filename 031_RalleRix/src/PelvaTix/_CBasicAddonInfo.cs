/*
 * Declares the COM interface through which a basic add-on info object converts itself to and from
 * an XML DOM element.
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
    /// CBasicAddonInfo shares this Guid; because there is no InterfaceType attribute, the interface
    /// is dual by default.
    /// </summary>
    [ComImport, Guid("D5162E39-374F-5534-A7D7-B2DADA49997D"), TypeLibType(4304)]
    public interface _CBasicAddonInfo
    {
        /// <summary>
        /// XMLSerialize holds the first slot and XMLDeserialize the second; swapping their
        /// declarations would route each call to the other native method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void XMLDeserialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }
}
