using System;
using System.Xml;
using System.Collections.Generic;
using System.Collections;
using System.Globalization;

namespace Tordezo.Resources.XmlManagement
{
    //This class takes care of parsing and writing the Xml from and to an XmlDocument
    [CLSCompliant(true)]
    public class ResourcesXmlManager
    {
        /// <summary>
        /// Serializes rootsControl in an XMLFile
        /// </summary>
        /// <param name="rootsControl">The TranslationControlSet containing Control to Serialize in the XmlFile</param>
        /// <param name="fileName">A file path to save the document too</param>
        [CLSCompliant(false)]
        public static void CreateXmlFileFromRootsControls(TranslationControlSet rootsControl, int version, string fileName)
        {
            // The file always gets a "Version" attribute on the root and an "Entities" element,
            // even when rootsControl is empty; any exception from building or saving the document
            // reaches the caller.
            CreateXmlFromRootsControls(rootsControl, version).Save(fileName);
        }

        [CLSCompliant(true)]
        public void CreateXmlFileFromRootsControls_(TranslationControlSet rootsControl, int version, string fileName)
        {
            // Instance wrapper so that callers who can only reach CLS-compliant members can use
            // the static method.
            CreateXmlFileFromRootsControls(rootsControl, version, fileName);
        }

        /// <summary>
        /// Serializes rootsControl in an XMLDocument using ConvertControlToXml.
        /// </summary>
        /// <param name="rootsControl">The TranslationControlSet containing Controls to Serialize in the XmlDocument</param>
        /// <returns>an xml document</returns>
        [CLSCompliant(false)]
        public static XmlDocument CreateXmlFromRootsControls(TranslationControlSet rootsControl, int version)
        {
            XmlDocument xmlDoc = new XmlDocument();

            // The reader accepts a file only if this root name and the "Entities" child come
            // first, so the element names here must match CreateRootsControlsFromXmlDocument.
            XmlElement xmlRoot = xmlDoc.CreateElement("DynaLanguageRessources");
            xmlRoot.SetAttribute("Version", version.ToString());

            xmlDoc.AppendChild(xmlRoot);

            // xmlRoot now points at "Entities", so every top-level control is written under it
            // rather than under the document root.
            xmlRoot = (XmlElement)xmlRoot.AppendChild(xmlDoc.CreateElement("Entities"));

            foreach (TranslatedControl control in rootsControl)
                ConvertControlToXml(control, xmlRoot);

            return xmlDoc;
        }

        /// <summary>
        /// Converts Translation[] of a property of a form to a xml node.
        /// </summary>
        /// <param name="translations">A Translation[] containing all translations of a property of a form</param>
        /// <returns>a node containing all the translations of a property</returns>
        [CLSCompliant(false)]
        public static XmlNode ConvertTranslationToXml(Translation[] translations)
        {
            //Langs
            XmlDocument xmlPropertyLangs = new XmlDocument();
            // Each property gets its own small document whose OuterXml is stored as a string in an
            // attribute value. This is why ExtractTranslations parses that value again.
            XmlElement xmlLangsElem = xmlPropertyLangs.CreateElement("Langs");
            xmlLangsElem = (XmlElement)xmlPropertyLangs.AppendChild(xmlLangsElem);

            if (translations != null)
            {
                foreach (Translation translation in translations)
                {
                    //Skip translation with empty string
                    if ((translation == null) || (string.IsNullOrEmpty(translation.Text))) continue;

                    XmlElement xmlLangElem = xmlPropertyLangs.CreateElement("Lang");

                    // The language code is written as hex padded to at least four digits, for
                    // example 1033 becomes "0409". The reader parses it back with
                    // NumberStyles.HexNumber.
                    xmlLangElem.SetAttribute("LCID", translation.GetHexaStringLCID());
                    xmlLangElem.SetAttribute("Value", translation.Text);

                    xmlLangsElem.AppendChild(xmlLangElem);
                }
            }

            // If translations is null or every entry is skipped, the result is an empty "<Langs
            // />" document. The reader turns that into an empty array.
            return xmlPropertyLangs;
        }

        [CLSCompliant(true)]
        public string ConvertPropertyTranslationsToXml(TranslatedProperty property)
        {
            Translation[] translations = (property != null) ? property.GetTranslations().ToArray() : null;
            return ConvertTranslationToXml(translations).OuterXml;
        }

        /// <summary>
        /// Converts a TranslatedControl into a XmlNode containing all Translations.
        /// </summary>
        /// <param name="translatedControl">The TranslatedControl to convert into an XmlNode.</param>
        /// <returns>an XmlNode containing all the translations of this translatedControl and all of its children translated Controls.</returns>
        [CLSCompliant(false)]
        public static XmlNode ConvertControlToXml(TranslatedControl translatedControl, XmlNode parentNode)
        {
            XmlElement newTranslation;

            // A non-empty Guid makes the node an "Entity" that carries ID and ObjectType. Without
            // one it is a plain "Control" with only a Name, and the reader then gives it an empty
            // guid and type -1.
            if (!string.IsNullOrEmpty(translatedControl.Guid))
            {
                newTranslation = parentNode.OwnerDocument.CreateElement("Entity");
                newTranslation.SetAttribute("ID", translatedControl.Guid.ToString());
                // ObjectType.ToString() writes the member name, for example "Form". A value with
                // no named member is written as its number. Enum.Parse accepts both forms when the
                // file is read.
                newTranslation.SetAttribute("ObjectType", translatedControl.ObjectType.ToString());
            }
            else
                newTranslation = parentNode.OwnerDocument.CreateElement("Control");

            newTranslation.SetAttribute("Name", translatedControl.ControlName);

            // The element must be in the tree before the recursion below, because child calls
            // append into it through parentNode.
            newTranslation = (XmlElement)parentNode.AppendChild(newTranslation);

            if (translatedControl.TranslatedProperties.Count > 0)
            {
                XmlElement xmlAttributes = parentNode.OwnerDocument.CreateElement("Attributes");
                foreach (TranslatedProperty translatedProperty in translatedControl.TranslatedProperties)
                {
                    XmlElement newAttribute = parentNode.OwnerDocument.CreateElement("Attribute");

                    newAttribute.SetAttribute("Name", translatedProperty.PropertyName);
                    newAttribute.SetAttribute("Value", ConvertTranslationToXml(new List<Translation>(translatedProperty.Translations).ToArray()).OuterXml);

                    xmlAttributes.AppendChild(newAttribute);
                }

                newTranslation.AppendChild(xmlAttributes);
            }

            if (translatedControl.ChildControls.Count > 0)
            {
                XmlElement xmlChildrenControls = newTranslation.OwnerDocument.CreateElement("Controls");
                foreach (TranslatedControl child in translatedControl.ChildControls)
                    xmlChildrenControls.AppendChild(ConvertControlToXml(child, newTranslation));

                newTranslation.AppendChild(xmlChildrenControls);
            }
            return newTranslation;
        }

        [CLSCompliant(true)]
        public TranslationControlSet TryCreateRootsControlsFromXmlDocument(string fileName)
        {
            try
            {
                // Any failure, including a missing file, bad XML or a structure error, ends up as
                // a null result.
                return CreateRootsControlsFromXmlDocument(fileName);
            }
            catch { }

            return null;
        }

        [CLSCompliant(false)]
        public static TranslationControlSet CreateRootsControlsFromXmlDocument(string fileName)
        {
            XmlDocument doc = new XmlDocument();
            doc.Load(fileName);
            return CreateRootsControlsFromXmlDocument(doc);
        }

        /// <summary>
        /// Creates a TranslationControlSet object from a XmlDocument having been serialized with CreateXmlFromRootsControls
        /// </summary>
        /// <param name="doc">the XmlDocement to derialize</param>
        /// <returns>a TranslationControlSet containing all the translations in the XmlDocument</returns>
        [CLSCompliant(false)]
        public static TranslationControlSet CreateRootsControlsFromXmlDocument(XmlDocument doc)
        {
            // Only the first node of the document is checked. Something that comes before the root
            // element, such as an XML declaration, makes the check fail.
            IEnumerator enume = doc.GetEnumerator();
            if (!enume.MoveNext()) throw new XmlException("Empty Xml");
            if (((XmlNode)enume.Current).Name != "DynaLanguageRessources")
                throw new XmlException("Invalid Xml, Expected first Element to be 'DynaLanguageRessources'");

            enume = ((XmlNode)enume.Current).GetEnumerator();
            if (!enume.MoveNext()) throw new XmlException("Invalid Xml, Expected an Element in the Element 'DynaLanguageRessources'");

            if (((XmlNode)enume.Current).Name != "Entities")
                throw new XmlException("Invalid Xml, Expected first of Element 'DynaLanguageRessources' to be 'Entities'");

            enume = ((XmlNode)enume.Current).GetEnumerator();

            TranslationControlSet translatedControls = new TranslationControlSet();

            // Each direct child of "Entities" is parsed with no parent, so each named element
            // becomes a root control.
            while (enume.MoveNext())
                translatedControls.Add(ConvertXmlToControl((XmlNode)enume.Current, null));

            return translatedControls;
        }

        /// <summary>
        /// Returns a TranslatedControl based on a XmlNode
        /// </summary>
        /// <param name="xmlNode">The node defining the control</param>
        /// <param name="parentTranslation">The parent TranslatedControl, if none, must be null.</param>
        /// <returns>A new or existing TranslatedControl defined by xmlNode for parent's control tree. If called for a named Xml Element, parentTranslation will be returned</returns>
        /// <exception cref="XmlException">Throws an exception if 'attribute' element is only used on using parentTranslation == null, or if 'Value' attribute is not available</exception>
        [CLSCompliant(false)]
        public static TranslatedControl ConvertXmlToControl(XmlNode xmlNode, TranslatedControl parentTranslation)
        {
            IEnumerator enume = xmlNode.GetEnumerator();

            switch (xmlNode.NodeType)
            {
                case XmlNodeType.Element:
                    // Unnamed elements such as "Attributes" and "Controls" are treated as
                    // containers. They fall through, and their children are attached to the same
                    // parentTranslation.
                    if (xmlNode.Attributes["Name"] != null) //if node has a Name attribute
                    {
                        if (xmlNode.Name == "Attribute")
                        {
                            if (parentTranslation == null) throw new XmlException("No controls specified to attach translations, parameter parentTranslation is null");
                            if (xmlNode.Attributes["Value"] == null) throw new XmlException("Invalid named Element. 'Value' attribute Expected");

                            // The Value attribute holds the escaped "Langs" XML written by
                            // ConvertTranslationToXml.
                            Translation[] translations = ExtractTranslations(xmlNode.Attributes["Value"].Value);

                            //Set a property with it's translations on parentTranslation
                            parentTranslation.SetTranslations(xmlNode.Attributes["Name"].Value, translations);
                        }
                        else
                        {//if node is a control or an entity
                            string guid = string.Empty;
                            int type = -1;

                            // ID and ObjectType are optional. Without them the control keeps an
                            // empty guid and type -1.
                            if (((XmlElement)xmlNode).HasAttribute("ID"))
                                guid = ((XmlElement)xmlNode).Attributes["ID"].Value;
                            if (((XmlElement)xmlNode).HasAttribute("ObjectType"))
                                type = (int)Enum.Parse(typeof(ObjectType), ((XmlElement)xmlNode).Attributes["ObjectType"].Value);

                            //Create a translated control
                            parentTranslation = new TranslatedControl(xmlNode.Attributes["Name"].Value, parentTranslation, guid, type);
                        }

                        while (enume.MoveNext())
                            ConvertXmlToControl((XmlNode)enume.Current, parentTranslation);//convert each child node into a translated control for parentTranslation

                        return parentTranslation;
                    }
                    break;

                case XmlNodeType.EndElement:
                    return null; //end element, just skip parsing
            }

            // With no parent there is nothing to attach nested data to, so the children of an
            // unnamed node are not read at the top level.
            if (parentTranslation != null)
            {
                while (enume.MoveNext())
                    ConvertXmlToControl((XmlNode)enume.Current, parentTranslation);//convert each child node into a translated control for parentTranslation
            }

            return parentTranslation;
        }

        /// <summary>
        /// Returns a Translation[] based on an Xml string of serialized Translations
        /// </summary>
        /// <param name="encryptedTranslations">An Xml string containing all translations of a property of a form</param>
        /// <exception cref="XmlException">Throws an exception if first element of node is not 'Langs', or if a child node is not a 'Lang' element</exception>
        [CLSCompliant(false)]
        public static Translation[] ExtractTranslations(string encryptedTranslations)
        {
            List<Translation> transs = new List<Translation>();

            XmlDocument translationDoc = new XmlDocument();
            translationDoc.LoadXml(encryptedTranslations);

            IEnumerator enume = translationDoc.GetEnumerator();
            if (enume.MoveNext())
            {
                XmlNode rootNode = (XmlNode)enume.Current;

                // Only the first node is examined, so the string must start directly with "Langs".
                // Text or a declaration before it is rejected.
                if (rootNode.Name != "Langs")
                    throw new XmlException(string.Format("Invalid translation XML. Expected '<Langs>', got '{0}'", rootNode.Name));

                enume = rootNode.GetEnumerator();
                while (enume.MoveNext())
                {
                    rootNode = (XmlNode)enume.Current;
                    if (rootNode.Name != "Lang")
                        throw new XmlException(string.Format("Invalid translation XML. Expected '<Lang>', got '{0}'", rootNode.Name));

                    int lcid;
                    // The code is read as hex, so "0409" gives 1033. Text that is not valid hex
                    // raises FormatException instead of XmlException.
                    if (!int.TryParse(rootNode.Attributes["LCID"].Value, NumberStyles.HexNumber, CultureInfo.InvariantCulture, out lcid))
                        throw new FormatException(string.Format("Failed to convert expected LCID hexadecimal value '{0}'", rootNode.Attributes["LCID"].Value));

                    transs.Add(new Translation(rootNode.Attributes["Value"].Value, lcid));
                }
            }

            return transs.ToArray();
        }

        [CLSCompliant(true)]
        public TranslationsSet ExtractTranslations_(string encryptedTranslations)
        {
            return new TranslationsSet(ExtractTranslations(encryptedTranslations));
        }
    }
}
