/*
 * Adds attribute access by name and a descendant search by tag name to the node members.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF86-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMElement : IXMLDOMNode
    {
        /// <summary>
        /// Returns object because the value crosses as a VARIANT; a missing attribute does not come
        /// back as a string, so check before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(99)]
        object getAttribute([In, MarshalAs(UnmanagedType.BStr)] string name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100)]
        void setAttribute([In, MarshalAs(UnmanagedType.BStr)] string name, [In, MarshalAs(UnmanagedType.Struct)] object value);
        /// <summary>
        /// Searches only this element's descendants, unlike the document-wide version on
        /// IXMLDOMDocument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(105)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNodeList getElementsByTagName([In, MarshalAs(UnmanagedType.BStr)] string tagName);
    }
}
