/*
 * Declares the document-level MSXML members: a factory for each node kind, element lookup by tag
 * or ID, loading from a source or a string, saving, and the root element. Nodes made by the create
 * methods belong to this document, but they stay outside the tree until a node method such as
 * appendChild or insertBefore places them. Each method is an InternalCall stub that is forwarded
 * to the COM object.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF81-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMDocument : IXMLDOMNode
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(41)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement createElement([In, MarshalAs(UnmanagedType.BStr)] string tagName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(42)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMDocumentFragment createDocumentFragment();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(43)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMText createTextNode([In, MarshalAs(UnmanagedType.BStr)] string data);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(44)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMComment createComment([In, MarshalAs(UnmanagedType.BStr)] string data);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(45)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMCDATASection createCDATASection([In, MarshalAs(UnmanagedType.BStr)] string data);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(46)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMProcessingInstruction createProcessingInstruction([In, MarshalAs(UnmanagedType.BStr)] string target, [In, MarshalAs(UnmanagedType.BStr)] string data);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(47)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMAttribute createAttribute([In, MarshalAs(UnmanagedType.BStr)] string name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(49)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMEntityReference createEntityReference([In, MarshalAs(UnmanagedType.BStr)] string name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNodeList getElementsByTagName([In, MarshalAs(UnmanagedType.BStr)] string tagName);
        /// <summary>
        /// type crosses as a VARIANT, so it accepts either a node-type number or a node-type name;
        /// namespaceURI places the new node in that namespace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(54)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode createNode([In, MarshalAs(UnmanagedType.Struct)] object type, [In, MarshalAs(UnmanagedType.BStr)] string name, [In, MarshalAs(UnmanagedType.BStr)] string namespaceURI);
        /// <summary>
        /// Matches only attributes declared as ID type by the document's DTD or schema, and returns
        /// null when nothing matches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(56)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode nodeFromID([In, MarshalAs(UnmanagedType.BStr)] string idString);
        /// <summary>
        /// Returns false when loading or parsing fails, so check the result. xmlSource is a
        /// VARIANT, so both a path string and a stream-like object fit.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(58)]
        bool load([In, MarshalAs(UnmanagedType.Struct)] object xmlSource);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(62)]
        void abort();
        /// <summary>
        /// Parses the string itself, not a file name; returns false for malformed XML.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(63)]
        bool loadXML([In, MarshalAs(UnmanagedType.BStr)] string bstrXML);
        /// <summary>
        /// destination is a VARIANT, so it accepts either a file name or an object such as another
        /// document.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(64)]
        void save([In, MarshalAs(UnmanagedType.Struct)] object destination);
        /// <summary>
        /// Setting this replaces the document's root element.
        /// </summary>
        [DispId(40)]
        IXMLDOMElement documentElement { get; set; }
    }
}
