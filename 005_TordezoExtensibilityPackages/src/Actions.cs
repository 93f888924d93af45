/*
 * Holds an ordered list of package actions and maps it to XML as one Action child element per
 * item, passing each item to Action's own XML methods.
 */
using System;
using System.Xml;
using System.Collections.Generic;
using Tordezo.Core;

namespace Tordezo.Extensibility.Packages
{
    public sealed class Actions : List<Action>, IXmlSerializable
    {
        /// <summary>
        /// Replaces all items and skips children not named Action. Every child node must be an
        /// element, or the foreach cast fails.
        /// </summary>
        void IXmlSerializable.XmlDeserialize( XmlElement element )
        {
            this.Clear();

            foreach ( XmlElement attribute in element.ChildNodes )
                switch ( attribute.Name )
                {
                    case "Action" :
                        IXmlSerializable info = new Action();
                        info.XmlDeserialize( attribute );

                        this.Add( (Action)info );
                        break;
                }
        }

        XmlElement IXmlSerializable.XmlSerialize( XmlElement element )
        {
            foreach ( IXmlSerializable action in this )
            {
                XmlElement e = element.OwnerDocument.CreateElement( "Action" );
                // Items are written in list order, so deserializing restores that order.
                element.AppendChild(action.XmlSerialize(e));
            }

            return element;
        }
    }
}
