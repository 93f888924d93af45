/*
 * Declares the MSXML members shared by every DOM node interface here: tree edits, cloning, XPath
 * selection, XSLT transforms, and properties for name, value, text and markup. It is a dual
 * interface, so early-bound calls use vtable slots in declaration order, and reordering or
 * inserting members changes which COM method each one reaches.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF80-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMNode
    {
        /// <summary>
        /// refChild is a VARIANT; passing null inserts newChild at the end, as appendChild does.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode insertBefore([In, MarshalAs(UnmanagedType.Interface)] IXMLDOMNode newChild, [In, MarshalAs(UnmanagedType.Struct)] object refChild);
        /// <summary>
        /// Returns the replaced node, which is now detached from the tree.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode replaceChild([In, MarshalAs(UnmanagedType.Interface)] IXMLDOMNode newChild, [In, MarshalAs(UnmanagedType.Interface)] IXMLDOMNode oldChild);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode removeChild([In, MarshalAs(UnmanagedType.Interface)] IXMLDOMNode childNode);
        /// <summary>
        /// A node that is already in the tree is moved rather than copied.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(16)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode appendChild([In, MarshalAs(UnmanagedType.Interface)] IXMLDOMNode newChild);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
        bool hasChildNodes();
        /// <summary>
        /// With deep set to true the whole subtree is copied; the copy has no parent until it is
        /// inserted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(19)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode cloneNode([In] bool deep);
        /// <summary>
        /// get_dataType and set_dataType share dispatch ID 26 because they are the get and set
        /// halves of one COM property, declared here as two methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(26)]
        object get_dataType();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(26)]
        void set_dataType([In, MarshalAs(UnmanagedType.BStr)] string dataTypeName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(28)]
        string transformNode([In, MarshalAs(UnmanagedType.Interface)] IXMLDOMNode stylesheet);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(29)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNodeList selectNodes([In, MarshalAs(UnmanagedType.BStr)] string queryString);
        /// <summary>
        /// Returns only the first match, or null when nothing matches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode selectSingleNode([In, MarshalAs(UnmanagedType.BStr)] string queryString);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(35)]
        void transformNodeToObject([In, MarshalAs(UnmanagedType.Interface)] IXMLDOMNode stylesheet, [In, MarshalAs(UnmanagedType.Struct)] object outputObject);
        [DispId(2)]
        string nodeName { get; }
        /// <summary>
        /// Elements have a null value, so read text for their content.
        /// </summary>
        [DispId(3)]
        object nodeValue { get; set; }
        [DispId(7)]
        IXMLDOMNodeList childNodes { get; }
        [DispId(8)]
        IXMLDOMNode firstChild { get; }
        [DispId(9)]
        IXMLDOMNode lastChild { get; }
        [DispId(12)]
        IXMLDOMNamedNodeMap attributes { get; }
        [DispId(18)]
        IXMLDOMDocument ownerDocument { get; }
        /// <summary>
        /// Reading returns the text of this node and all its descendants joined together; setting
        /// replaces the node's children with that text.
        /// </summary>
        [DispId(24)]
        string text { get; set; }
        [DispId(27)]
        string xml { get; }
    }
}
