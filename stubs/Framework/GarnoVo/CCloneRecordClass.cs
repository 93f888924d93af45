// Framework stand-in: GarnoVo.CCloneRecord, the core's action that copies a record in and out of
// XML. A record is a Record element (DataObjectID and ExportFileFormatVersion attributes, as 005
// reads them) whose child elements are the section's members by name, each holding its value as
// text. FillDataFromXML writes those values into the section's current row; the ID member is the
// row's own and is left as it is.
using System;
using System.Xml;

namespace GarnoVo
{
    public class CCloneRecordClass : CCloneRecord
    {
        /// <summary>Sets each member that the record names to its value; False when the document holds no record.</summary>
        public bool FillDataFromXML(EvmeVio.ISection Section, MSXML2.IXMLDOMDocument2 Document, bool CopyMode)
        {
            XmlNode record = Document == null ? null : Tordezo.Stubs.Framework.XMLDOMNode.Unwrap(Document.documentElement);
            if (Section == null || record == null)
                return false;
            foreach (XmlNode node in record.ChildNodes)
            {
                EvmeVio.IMember member = node.NodeType == XmlNodeType.Element ? Section.Members[node.Name] : null;
                if (member == null || member.DataType == EvmeVio.DataTypeEnum.dtIdentity)
                    continue;
                string text = node.InnerText;
                if (text.Length == 0 && member.DataType != EvmeVio.DataTypeEnum.dtVarchar)
                    member.Value.CurrentValue = null;
                else if (member.DataType == EvmeVio.DataTypeEnum.dtBoolean)
                    member.Value.CurrentValue = text == "1" || string.Equals(text, "true", StringComparison.OrdinalIgnoreCase);
                else
                    member.Value.CurrentValue = text;
            }
            return true;
        }

        #region Declared by the interfaces, not called: they throw
        public string SerializeRecordStringDirect(string DataObjectID, EvmeVio.ISection Section, bool CopyMode = false) { throw new NotImplementedException(); }
        public bool SerializeRecordString(string DataObjectID, EvmeVio.ISection Section, ref string DocumentString, bool CopyMode = false) { throw new NotImplementedException(); }
        public bool SerializeRecord(string DataObjectID, EvmeVio.ISection Section, ref MSXML2.IXMLDOMDocument2 Document, bool CopyMode = false) { throw new NotImplementedException(); }
        public bool FillDataFromXMLString(EvmeVio.ISection Section, string DocumentString, bool CopyMode) { throw new NotImplementedException(); }
        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element) { throw new NotImplementedException(); }
        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element) { throw new NotImplementedException(); }
        public bool Execute(LormeVio.CProperties Properties) { throw new NotImplementedException(); }
        public bool ShowEditor(ref bool AutoCompleted, LormeVio.CProperties Properties = null) { throw new NotImplementedException(); }
        #endregion
    }
}
