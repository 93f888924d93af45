/*
 * Holds a package's components and moves them to and from XML. Each child element named Component
 * becomes one Component item, and each item is written back as a new Component child of the given
 * element. The XML work for a single item is left to that component's own IXmlSerializable
 * methods.
 */
using System.Collections.Generic;
using System.Xml;
using Tordezo.Core;

namespace Tordezo.Extensibility.Packages
{
    public sealed class Components: System.Collections.Generic.List<Component>, IXmlSerializable
    {
        void IXmlSerializable.XmlDeserialize(XmlElement element)
        {
            // Reading replaces the current items rather than adding to them.
            Clear();

            foreach (XmlElement childnode in element.ChildNodes)
            {
                switch (childnode.Name)
                {
                    case "Component":
                        Component component = new Component();
                        ((IXmlSerializable)component).XmlDeserialize(childnode);
                        this.Add(component);
                        break;
                }
            }
        }
        
        XmlElement IXmlSerializable.XmlSerialize(XmlElement element)
        {
            XmlElement childnode;

            foreach(IXmlSerializable component in this)
            {
                childnode = element.OwnerDocument.CreateElement("Component");
                element.AppendChild(component.XmlSerialize(childnode));
            }
            
            return element;
        }
    }
}
