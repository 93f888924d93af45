// Framework stand-in: the MSXML2 DOM that the core hands out (RalleRix.CUtils.CreateXMLDocument),
// over System.Xml: a document, its elements and attributes, node lists and attribute maps.
using System.Collections;
using System.Collections.Generic;
using System.Xml;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// A node of an XMLDOMDocument: an element, an attribute or another node, wrapping the
    /// System.Xml node.
    /// </summary>
    public class XMLDOMNode : MSXML2.IXMLDOMElement, MSXML2.IXMLDOMAttribute
    {
        internal readonly XmlNode Node;
        internal XMLDOMDocument Document;

        internal XMLDOMNode(XmlNode node, XMLDOMDocument document)
        {
            Node = node;
            Document = document;
        }

        /// <summary>One wrapper a node, so that the same node is the same object, as MSXML hands it out.</summary>
        static readonly System.Runtime.CompilerServices.ConditionalWeakTable<XmlNode, XMLDOMNode> Wrappers = new System.Runtime.CompilerServices.ConditionalWeakTable<XmlNode, XMLDOMNode>();

        internal static XMLDOMNode Wrap(XmlNode node, XMLDOMDocument document)
        {
            return node == null ? null : node is XmlDocument ? document : Wrappers.GetValue(node, n => new XMLDOMNode(n, document));
        }

        internal static XmlNode Unwrap(MSXML2.IXMLDOMNode node)
        {
            return node == null ? null : ((XMLDOMNode)node).Node;
        }

        public string nodeName { get { return Node.Name; } }
        /// <summary>
        /// The list is a copy of the children taken when childNodes is read, so children added or
        /// removed afterwards do not show in it, unlike MSXML, whose childNodes list is live.
        /// </summary>
        public MSXML2.IXMLDOMNodeList childNodes { get { return new XMLDOMNodeList(Node.ChildNodes, Document); } }
        public MSXML2.IXMLDOMNode firstChild { get { return Wrap(Node.FirstChild, Document); } }
        public MSXML2.IXMLDOMNode lastChild { get { return Wrap(Node.LastChild, Document); } }
        public MSXML2.IXMLDOMNamedNodeMap attributes { get { return Node.Attributes == null ? null : new XMLDOMNamedNodeMap(Node.Attributes, Document); } }
        public MSXML2.IXMLDOMDocument ownerDocument { get { return Document; } }
        public string text { get { return Node.InnerText; } set { Node.InnerText = value; } }
        public string xml { get { return Node.OuterXml; } }
        public string name { get { return Node.Name; } }
        public object value { get { return Node.Value; } set { Node.Value = System.Convert.ToString(value); } }
        public object nodeValue { get { return Node.Value; } set { Node.Value = System.Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture); } }

        public MSXML2.IXMLDOMNode removeChild(MSXML2.IXMLDOMNode childNode)
        {
            Node.RemoveChild(Unwrap(childNode));
            return childNode;
        }

        /// <summary>
        /// A node of another document is brought into this one first.
        /// </summary>
        public MSXML2.IXMLDOMNode appendChild(MSXML2.IXMLDOMNode newChild)
        {
            XmlNode child = Unwrap(newChild);
            XmlDocument owner = Node as XmlDocument ?? Node.OwnerDocument;
            if (child.OwnerDocument != owner)
                child = owner.ImportNode(child, true);
            Node.AppendChild(child);
            return Wrap(child, Document);
        }

        public MSXML2.IXMLDOMNodeList selectNodes(string queryString)
        {
            return new XMLDOMNodeList(Node.SelectNodes(queryString), Document);
        }

        public MSXML2.IXMLDOMNode selectSingleNode(string queryString)
        {
            return Wrap(Node.SelectSingleNode(queryString), Document);
        }

        /// <summary>Null when the element has no such attribute.</summary>
        public object getAttribute(string name)
        {
            XmlAttribute attribute = ((XmlElement)Node).GetAttributeNode(name);
            return attribute == null ? null : attribute.Value;
        }

        /// <summary>An enumeration value is written as its number, as a COM VARIANT carries it.</summary>
        public void setAttribute(string name, object value)
        {
            ((XmlElement)Node).SetAttribute(name, System.Convert.ToString(value is System.Enum ? System.Convert.ToInt32(value) : value, System.Globalization.CultureInfo.InvariantCulture));
        }

        #region Declared by the interfaces, not called: they throw
        global::MSXML2.IXMLDOMNodeList global::MSXML2.IXMLDOMElement.getElementsByTagName(global::System.String tagName) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.insertBefore(global::MSXML2.IXMLDOMNode newChild, global::System.Object refChild) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.replaceChild(global::MSXML2.IXMLDOMNode newChild, global::MSXML2.IXMLDOMNode oldChild) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::MSXML2.IXMLDOMNode.hasChildNodes() { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMNode global::MSXML2.IXMLDOMNode.cloneNode(global::System.Boolean deep) { throw new global::System.NotImplementedException(); }
        global::System.Object global::MSXML2.IXMLDOMNode.get_dataType() { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.set_dataType(global::System.String dataTypeName) { throw new global::System.NotImplementedException(); }
        global::System.String global::MSXML2.IXMLDOMNode.transformNode(global::MSXML2.IXMLDOMNode stylesheet) { throw new global::System.NotImplementedException(); }
        void global::MSXML2.IXMLDOMNode.transformNodeToObject(global::MSXML2.IXMLDOMNode stylesheet, global::System.Object outputObject) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    /// <summary>
    /// A document, as MSXML's DOMDocument: loadXML and load answer False on bad XML, white space
    /// between elements is dropped.
    /// </summary>
    public class XMLDOMDocument : XMLDOMNode, MSXML2.IXMLDOMDocument2
    {
        public XMLDOMDocument() : base(new XmlDocument(), null)
        {
            Document = this;
        }

        XmlDocument Xml { get { return (XmlDocument)Node; } }

        public MSXML2.IXMLDOMElement documentElement
        {
            get { return (MSXML2.IXMLDOMElement)Wrap(Xml.DocumentElement, this); }
            set
            {
                if (Xml.DocumentElement != null)
                    Xml.RemoveChild(Xml.DocumentElement);
                if (value != null)
                    appendChild(value);
            }
        }

        public MSXML2.IXMLDOMElement createElement(string tagName)
        {
            return (MSXML2.IXMLDOMElement)Wrap(Xml.CreateElement(tagName), this);
        }

        public bool loadXML(string bstrXML)
        {
            try
            {
                Xml.LoadXml(bstrXML);
                return true;
            }
            catch (XmlException)
            {
                return false;
            }
        }

        /// <summary>
        /// The source is turned into a string, so only a file path or URL loads here, while MSXML
        /// also takes a stream or another document; any failure gives False.
        /// </summary>
        public bool load(object xmlSource)
        {
            try
            {
                Xml.Load(System.Convert.ToString(xmlSource));
                return true;
            }
            catch (System.Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Only a file name works here, while MSXML also takes a stream or another document. Since
        /// white space is not preserved, System.Xml writes the file indented, where MSXML writes
        /// the nodes as they are.
        /// </summary>
        public void save(object destination)
        {
            Xml.Save(System.Convert.ToString(destination));
        }

        /// <summary>
        /// Every property is dropped here, unlike MSXML, where setProperty sets options such as
        /// SelectionLanguage and SelectionNamespaces. Queries are therefore always System.Xml
        /// XPath, and prefixes given through SelectionNamespaces are unknown to selectNodes and
        /// selectSingleNode.
        /// </summary>
        public void setProperty(string name, object value)
        {
        }

        #region Declared by the interfaces, not called: they throw
        global::MSXML2.IXMLDOMParseError global::MSXML2.IXMLDOMDocument2.validate() { throw new global::System.NotImplementedException(); }
        global::System.Object global::MSXML2.IXMLDOMDocument2.getProperty(global::System.String name) { throw new global::System.NotImplementedException(); }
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
        void global::MSXML2.IXMLDOMDocument.abort() { throw new global::System.NotImplementedException(); }
        #endregion
    }

    public class XMLDOMNodeList : MSXML2.IXMLDOMNodeList
    {
        readonly List<XmlNode> _nodes = new List<XmlNode>();
        readonly XMLDOMDocument _document;

        internal XMLDOMNodeList(XmlNodeList nodes, XMLDOMDocument document)
        {
            foreach (XmlNode node in nodes)
                _nodes.Add(node);
            _document = document;
        }

        /// <summary>
        /// An index outside 0 to length − 1 throws here, where MSXML's item gives Nothing.
        /// </summary>
        public MSXML2.IXMLDOMNode this[int index] { get { return XMLDOMNode.Wrap(_nodes[index], _document); } }
        public int length { get { return _nodes.Count; } }

        public IEnumerator GetEnumerator()
        {
            foreach (XmlNode node in _nodes)
                yield return XMLDOMNode.Wrap(node, _document);
        }

        #region Declared by the interfaces, not called: they throw

        #endregion
    }

    public class XMLDOMNamedNodeMap : MSXML2.IXMLDOMNamedNodeMap
    {
        readonly XmlAttributeCollection _attributes;
        readonly XMLDOMDocument _document;

        internal XMLDOMNamedNodeMap(XmlAttributeCollection attributes, XMLDOMDocument document)
        {
            _attributes = attributes;
            _document = document;
        }

        public IEnumerator GetEnumerator()
        {
            foreach (XmlNode node in _attributes)
                yield return XMLDOMNode.Wrap(node, _document);
        }

        /// <summary>
        /// An index outside 0 to length − 1 throws here, where MSXML's item gives Nothing.
        /// </summary>
        public MSXML2.IXMLDOMNode this[int index] { get { return XMLDOMNode.Wrap(_attributes[index], _document); } }
        public int length { get { return _attributes.Count; } }

        /// <summary>The attribute of that name; Nothing when the element has none.</summary>
        public MSXML2.IXMLDOMNode getNamedItem(string name)
        {
            return XMLDOMNode.Wrap(_attributes[name], _document);
        }
    }
}
