// Framework stand-in: the MSXML DOM (MSXML2.IXMLDOMDocument2 and its elements, attribute lists and
// attributes) over System.Xml, as the core hands a startup or command document to a program.
using System.Collections;
using System.Linq;
using System.Xml;

namespace Tordezo.Stubs.Framework
{
    public class DOMDocumentClass : MSXML2.IXMLDOMDocument2
    {
        readonly XmlDocument _document;

        internal DOMDocumentClass(XmlDocument document)
        {
            _document = document;
        }

        public MSXML2.IXMLDOMElement documentElement
        {
            get { return _document.DocumentElement == null ? null : new DOMElementClass(_document.DocumentElement); }
            set { _document.ReplaceChild(_document.ImportNode(((DOMElementClass)value).Element, true), _document.DocumentElement); }
        }

        /// <summary>The document as text.</summary>
        public string xml { get { return _document.OuterXml; } }

        #region Declared by the interfaces, not called: they throw
        global::MSXML2.IXMLDOMParseError global::MSXML2.IXMLDOMDocument2.validate() { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMDocument2.setProperty(global::System.String name, global::System.Object value) { throw new global::System.NotImplementedException(); }
        global::System.Object global::MSXML2.IXMLDOMDocument2.getProperty(global::System.String name) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::MSXML2.IXMLDOMDocument.createElement(global::System.String tagName) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMDocumentFragment global::MSXML2.IXMLDOMDocument.createDocumentFragment() { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMText global::MSXML2.IXMLDOMDocument.createTextNode(global::System.String data) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMComment global::MSXML2.IXMLDOMDocument.createComment(global::System.String data) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMCDATASection global::MSXML2.IXMLDOMDocument.createCDATASection(global::System.String data) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMProcessingInstruction global::MSXML2.IXMLDOMDocument.createProcessingInstruction(global::System.String target, global::System.String data) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMAttribute global::MSXML2.IXMLDOMDocument.createAttribute(global::System.String name) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMEntityReference global::MSXML2.IXMLDOMDocument.createEntityReference(global::System.String name) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMDocument.getElementsByTagName(global::System.String tagName) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMDocument.createNode(global::System.Object type, global::System.String name, global::System.String namespaceURI) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMDocument.nodeFromID(global::System.String idString) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::MSXML2.IXMLDOMDocument.load(global::System.Object xmlSource) { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMDocument.abort() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::MSXML2.IXMLDOMDocument.loadXML(global::System.String bstrXML) { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMDocument.save(global::System.Object destination) { throw new global::System.NotImplementedException(); }
        global::System.String global::MSXML2.IXMLDOMNode.nodeName { get { throw new global::System.NotImplementedException(); } }
        global::System.Object global::MSXML2.IXMLDOMNode.nodeValue { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMNode.childNodes { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.firstChild { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.lastChild { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNamedNodeMap global::MSXML2.IXMLDOMNode.attributes { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMDocument global::MSXML2.IXMLDOMNode.ownerDocument { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::MSXML2.IXMLDOMNode.text { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.insertBefore(global::MSXML2.IXMLDOMNode newChild, global::System.Object refChild) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.replaceChild(global::MSXML2.IXMLDOMNode newChild, global::MSXML2.IXMLDOMNode oldChild) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.removeChild(global::MSXML2.IXMLDOMNode childNode) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.appendChild(global::MSXML2.IXMLDOMNode newChild) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::MSXML2.IXMLDOMNode.hasChildNodes() { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.cloneNode(global::System.Boolean deep) { throw new global::System.NotImplementedException(); }
        global::System.Object global::MSXML2.IXMLDOMNode.get_dataType() { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.set_dataType(global::System.String dataTypeName) { throw new global::System.NotImplementedException(); }
        global::System.String global::MSXML2.IXMLDOMNode.transformNode(global::MSXML2.IXMLDOMNode stylesheet) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMNode.selectNodes(global::System.String queryString) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.selectSingleNode(global::System.String queryString) { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.transformNodeToObject(global::MSXML2.IXMLDOMNode stylesheet, global::System.Object outputObject) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    public class DOMElementClass : MSXML2.IXMLDOMElement
    {
        internal DOMElementClass(XmlElement element)
        {
            Element = element;
        }

        internal XmlElement Element { get; private set; }

        public MSXML2.IXMLDOMNamedNodeMap attributes { get { return new DOMNamedNodeMapClass(Element.Attributes); } }
        public string text { get { return Element.InnerText; } set { Element.InnerText = value; } }

        #region Declared by the interfaces, not called: they throw
        global::System.Object global::MSXML2.IXMLDOMElement.getAttribute(global::System.String name) { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMElement.setAttribute(global::System.String name, global::System.Object value) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMElement.getElementsByTagName(global::System.String tagName) { throw new global::System.NotImplementedException(); }
        global::System.String global::MSXML2.IXMLDOMNode.nodeName { get { throw new global::System.NotImplementedException(); } }
        global::System.Object global::MSXML2.IXMLDOMNode.nodeValue { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMNode.childNodes { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.firstChild { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.lastChild { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMDocument global::MSXML2.IXMLDOMNode.ownerDocument { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::MSXML2.IXMLDOMNode.xml { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.insertBefore(global::MSXML2.IXMLDOMNode newChild, global::System.Object refChild) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.replaceChild(global::MSXML2.IXMLDOMNode newChild, global::MSXML2.IXMLDOMNode oldChild) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.removeChild(global::MSXML2.IXMLDOMNode childNode) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.appendChild(global::MSXML2.IXMLDOMNode newChild) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::MSXML2.IXMLDOMNode.hasChildNodes() { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.cloneNode(global::System.Boolean deep) { throw new global::System.NotImplementedException(); }
        global::System.Object global::MSXML2.IXMLDOMNode.get_dataType() { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.set_dataType(global::System.String dataTypeName) { throw new global::System.NotImplementedException(); }
        global::System.String global::MSXML2.IXMLDOMNode.transformNode(global::MSXML2.IXMLDOMNode stylesheet) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMNode.selectNodes(global::System.String queryString) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.selectSingleNode(global::System.String queryString) { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.transformNodeToObject(global::MSXML2.IXMLDOMNode stylesheet, global::System.Object outputObject) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    public class DOMNamedNodeMapClass : MSXML2.IXMLDOMNamedNodeMap
    {
        readonly XmlAttributeCollection _attributes;

        internal DOMNamedNodeMapClass(XmlAttributeCollection attributes)
        {
            _attributes = attributes;
        }

        public MSXML2.IXMLDOMNode this[int index] { get { return new DOMAttributeClass(_attributes[index]); } }
        public int length { get { return _attributes.Count; } }

        /// <summary>The attribute of that name; Nothing when there is none.</summary>
        public MSXML2.IXMLDOMNode getNamedItem(string name)
        {
            XmlAttribute attribute = _attributes[name];
            return attribute == null ? null : new DOMAttributeClass(attribute);
        }

        public IEnumerator GetEnumerator()
        {
            return _attributes.Cast<XmlAttribute>().Select(a => (object)new DOMAttributeClass(a)).ToList().GetEnumerator();
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }

    public class DOMAttributeClass : MSXML2.IXMLDOMAttribute
    {
        readonly XmlAttribute _attribute;

        internal DOMAttributeClass(XmlAttribute attribute)
        {
            _attribute = attribute;
        }

        public string name { get { return _attribute.Name; } }
        public string nodeName { get { return _attribute.Name; } }
        public object value { get { return _attribute.Value; } set { _attribute.Value = System.Convert.ToString(value); } }
        public string text { get { return _attribute.Value; } set { _attribute.Value = value; } }

        #region Declared by the interfaces, not called: they throw
        global::System.Object global::MSXML2.IXMLDOMNode.nodeValue { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMNode.childNodes { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.firstChild { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.lastChild { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNamedNodeMap global::MSXML2.IXMLDOMNode.attributes { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMDocument global::MSXML2.IXMLDOMNode.ownerDocument { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::MSXML2.IXMLDOMNode.xml { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.insertBefore(global::MSXML2.IXMLDOMNode newChild, global::System.Object refChild) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.replaceChild(global::MSXML2.IXMLDOMNode newChild, global::MSXML2.IXMLDOMNode oldChild) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.removeChild(global::MSXML2.IXMLDOMNode childNode) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.appendChild(global::MSXML2.IXMLDOMNode newChild) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::MSXML2.IXMLDOMNode.hasChildNodes() { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.cloneNode(global::System.Boolean deep) { throw new global::System.NotImplementedException(); }
        global::System.Object global::MSXML2.IXMLDOMNode.get_dataType() { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.set_dataType(global::System.String dataTypeName) { throw new global::System.NotImplementedException(); }
        global::System.String global::MSXML2.IXMLDOMNode.transformNode(global::MSXML2.IXMLDOMNode stylesheet) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMNode.selectNodes(global::System.String queryString) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.selectSingleNode(global::System.String queryString) { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.transformNodeToObject(global::MSXML2.IXMLDOMNode stylesheet, global::System.Object outputObject) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
