/*
 * Imports the native XML DOM document coclass so that managed code can create it and call it
 * through its COM interfaces. The class has no managed implementation: every method and every
 * property accessor is extern and marked InternalCall, so the runtime forwards each call to the
 * native object. ComSourceInterfaces ties the class to XMLDOMDocumentEvents, which lets .NET code
 * subscribe to the document's events. Nodes, lists and parse errors come back as interface
 * references to native objects. Strings cross as BSTRs, and parameters typed object cross as
 * VARIANTs. Property getters and setters for the same member share one DispId, as get_dataType and
 * set_dataType do.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    /// <remarks>
    /// The corresponding interfaces are (IXMLDOMDocument2, DOMDocument26, XMLDOMDocumentEvents_Event)
    /// </remarks>
    [Guid("F5078F1B-C551-11D3-89B9-0000F81FE221")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("MSXML2.XMLDOMDocumentEvents\x0")]
    [TypeLibType(2)]
    [ComImport]
    public class DOMDocument26Class : IXMLDOMDocument2, DOMDocument26, XMLDOMDocumentEvents_Event
    {

        /// <param name="newChild">[In,MarshalAs(UnmanagedType.Interface)]</param>
        /// <param name="refChild">[In,MarshalAs(UnmanagedType.Struct)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode insertBefore([In, MarshalAs(UnmanagedType.Interface)]IXMLDOMNode newChild, [In, MarshalAs(UnmanagedType.Struct)]object refChild);

        /// <param name="newChild">[In,MarshalAs(UnmanagedType.Interface)]</param>
        /// <param name="oldChild">[In,MarshalAs(UnmanagedType.Interface)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode replaceChild([In, MarshalAs(UnmanagedType.Interface)]IXMLDOMNode newChild, [In, MarshalAs(UnmanagedType.Interface)]IXMLDOMNode oldChild);

        /// <param name="childNode">[In,MarshalAs(UnmanagedType.Interface)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode removeChild([In, MarshalAs(UnmanagedType.Interface)]IXMLDOMNode childNode);

        /// <param name="newChild">[In,MarshalAs(UnmanagedType.Interface)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode appendChild([In, MarshalAs(UnmanagedType.Interface)]IXMLDOMNode newChild);

        /// <summary>
        /// The COM boolean result is converted to a managed bool, so callers compare against true
        /// and false rather than native integer flags. DispId 18, between appendChild and
        /// cloneNode, is used by the ownerDocument property below, because methods and properties
        /// share one numbering.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool hasChildNodes();

        /// <param name="deep">[In]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode cloneNode([In]bool deep);

        /// <returns>MarshalAs(UnmanagedType.Struct)</returns>
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_dataType();

        /// <param name="dataTypeName">[In,MarshalAs(UnmanagedType.BStr)]</param>
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void set_dataType([In, MarshalAs(UnmanagedType.BStr)]string dataTypeName);

        /// <param name="stylesheet">[In,MarshalAs(UnmanagedType.Interface)]</param>
        /// <returns>MarshalAs(UnmanagedType.BStr)</returns>
        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string transformNode([In, MarshalAs(UnmanagedType.Interface)]IXMLDOMNode stylesheet);

        /// <param name="queryString">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNodeList selectNodes([In, MarshalAs(UnmanagedType.BStr)]string queryString);

        /// <param name="queryString">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode selectSingleNode([In, MarshalAs(UnmanagedType.BStr)]string queryString);

        /// <param name="stylesheet">[In,MarshalAs(UnmanagedType.Interface)]</param>
        /// <param name="outputObject">[In,MarshalAs(UnmanagedType.Struct)]</param>
        [DispId(35)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void transformNodeToObject([In, MarshalAs(UnmanagedType.Interface)]IXMLDOMNode stylesheet, [In, MarshalAs(UnmanagedType.Struct)]object outputObject);

        /// <param name="tagName">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(41)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement createElement([In, MarshalAs(UnmanagedType.BStr)]string tagName);

        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(42)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMDocumentFragment createDocumentFragment();

        /// <param name="data">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(43)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMText createTextNode([In, MarshalAs(UnmanagedType.BStr)]string data);

        /// <param name="data">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(44)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMComment createComment([In, MarshalAs(UnmanagedType.BStr)]string data);

        /// <param name="data">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(45)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMCDATASection createCDATASection([In, MarshalAs(UnmanagedType.BStr)]string data);

        /// <param name="target">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <param name="data">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(46)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMProcessingInstruction createProcessingInstruction([In, MarshalAs(UnmanagedType.BStr)]string target, [In, MarshalAs(UnmanagedType.BStr)]string data);

        /// <param name="name">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(47)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMAttribute createAttribute([In, MarshalAs(UnmanagedType.BStr)]string name);

        /// <param name="name">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(49)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMEntityReference createEntityReference([In, MarshalAs(UnmanagedType.BStr)]string name);

        /// <param name="tagName">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(50)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNodeList getElementsByTagName([In, MarshalAs(UnmanagedType.BStr)]string tagName);

        /// <param name="type">[In,MarshalAs(UnmanagedType.Struct)]</param>
        /// <param name="name">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <param name="namespaceURI">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(54)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode createNode([In, MarshalAs(UnmanagedType.Struct)]object type, [In, MarshalAs(UnmanagedType.BStr)]string name, [In, MarshalAs(UnmanagedType.BStr)]string namespaceURI);

        /// <param name="idString">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(56)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMNode nodeFromID([In, MarshalAs(UnmanagedType.BStr)]string idString);

        /// <param name="xmlSource">[In,MarshalAs(UnmanagedType.Struct)]</param>
        [DispId(58)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool load([In, MarshalAs(UnmanagedType.Struct)]object xmlSource);

        /// <summary>
        /// Takes no arguments and returns nothing, so the call itself does not tell the caller
        /// whether a load was running.
        /// </summary>
        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void abort();

        /// <param name="bstrXML">[In,MarshalAs(UnmanagedType.BStr)]</param>
        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool loadXML([In, MarshalAs(UnmanagedType.BStr)]string bstrXML);

        /// <param name="destination">[In,MarshalAs(UnmanagedType.Struct)]</param>
        [DispId(64)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void save([In, MarshalAs(UnmanagedType.Struct)]object destination);

        /// <returns>MarshalAs(UnmanagedType.Interface)</returns>
        [DispId(203)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMParseError validate();

        /// <param name="name">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <param name="value">[In,MarshalAs(UnmanagedType.Struct)]</param>
        [DispId(204)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setProperty([In, MarshalAs(UnmanagedType.BStr)]string name, [In, MarshalAs(UnmanagedType.Struct)]object value);

        /// <param name="name">[In,MarshalAs(UnmanagedType.BStr)]</param>
        /// <returns>MarshalAs(UnmanagedType.Struct)</returns>
        [DispId(205)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object getProperty([In, MarshalAs(UnmanagedType.BStr)]string name);
        /// <summary>
        /// The property has only a getter, so assigning to it does not compile. Under the DOM
        /// standard a document node has the fixed name #document, not the tag of its root. Use
        /// documentElement to reach the root's name.
        /// </summary>
        [DispId(2)]
        public virtual extern string nodeName { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// It is typed object because the value crosses as a VARIANT. Under the DOM a document node
        /// has no value of its own, so the document's content is read through text or xml instead.
        /// </summary>
        [DispId(3)]
        public virtual extern object nodeValue { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Each read is a separate call into the native object, which returns a DOM node list. For
        /// a document, the list holds the top-level nodes, such as processing instructions,
        /// comments and the root element.
        /// </summary>
        [DispId(7)]
        public virtual extern IXMLDOMNodeList childNodes { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Each access crosses into the native object. A null interface pointer comes back as null,
        /// which is what a document with no children gives, for example before load or loadXML has
        /// succeeded.
        /// </summary>
        [DispId(8)]
        public virtual extern IXMLDOMNode firstChild { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Mirrors firstChild from the other end. For a document with a single top-level node, both
        /// properties return that same node.
        /// </summary>
        [DispId(9)]
        public virtual extern IXMLDOMNode lastChild { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Under the DOM only element nodes carry attributes, so on this document object the result
        /// is null. Attributes of the root are read through documentElement.attributes.
        /// </summary>
        [DispId(12)]
        public virtual extern IXMLDOMNamedNodeMap attributes { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Under the DOM the document itself has no owner, so this is null here. Nodes made by the
        /// create methods above report this document instead.
        /// </summary>
        [DispId(18)]
        public virtual extern IXMLDOMDocument ownerDocument { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// No MarshalAs is given, so the string crosses as a BSTR, which is the interop default for
        /// COM strings. Reading it yields the text content of the whole tree with the markup
        /// dropped, unlike xml.
        /// </summary>
        [DispId(24)]
        public virtual extern string text { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Read-only serialization of the whole document. To put markup in, use loadXML, which
        /// reports a parse failure through its bool result.
        /// </summary>
        [DispId(27)]
        public virtual extern string xml { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The root element of the document. Because the property has a setter, an element made by
        /// createElement can be assigned to become the root. The value stays null until a load
        /// succeeds or a root is assigned.
        /// </summary>
        [DispId(40)]
        public virtual extern IXMLDOMElement documentElement { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
    }
}
