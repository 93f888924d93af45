// Framework stand-in: the sections that mails can be attached to from Outlook
// (ValraTro.CDataObjOutlooks), one per row of the open company's DynaOutlookActions. A section
// left unchecked in the Outlook add-in's attachment options (Outlook\AttachList.xml of the user's
// data folder) is hidden. As XML (a package's Outlook actions) one is a DataObjOutlook element
// whose SectionName attribute names its section.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Xml;

namespace ValraTro
{
    public class CDataObjOutlooksClass : _CDataObjOutlooks, CDataObjOutlooks
    {
        readonly List<CDataObjOutlook> _items = new List<CDataObjOutlook>();

        public CDataObjOutlooksClass()
        {
            RalleRix.CApplication application = new RalleRix.CAppObjectClass().Application;
            var connection = application.Database.Connection as Tordezo.Stubs.Framework.CConnectionClass;
            if (connection == null)
                return;

            var hidden = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            string attachList = Path.Combine(Path.Combine(application.DataPath(true, false), "Outlook"), "AttachList.xml");
            if (File.Exists(attachList))
            {
                var document = new XmlDocument();
                document.Load(attachList);
                foreach (XmlElement section in document.DocumentElement.ChildNodes.OfType<XmlElement>())
                    hidden.Add(section.GetAttribute("Name"));
            }

            foreach (DataRow row in connection.Fill("SELECT SectionName FROM DynaOutlookActions ORDER BY ID", -1, null).Rows)
            {
                string sectionName = Convert.ToString(row[0]);
                _items.Add(new CDataObjOutlookClass(sectionName, hidden.Contains(sectionName)));
            }
        }

        public CDataObjOutlook this[object Index]
        {
            get
            {
                if (Index is string)
                    return _items.Find(i => string.Equals(i.SectionName, (string)Index, StringComparison.OrdinalIgnoreCase));
                return _items[Convert.ToInt32(Index) - 1];
            }
        }

        public bool Exists(object Index)
        {
            return this[Index] != null;
        }

        public IEnumerator GetEnumerator()
        {
            return _items.GetEnumerator();
        }

        /// <summary>The sets are read from the company, where they are installed: IsInstalled holds already.</summary>
        public void CheckAndSetObjectsIsInstalled()
        {
        }

        #region Declared by the interfaces, not called: they throw
        public void Save() { throw new NotImplementedException(); }
        #endregion
    }

    public class CDataObjOutlookClass : _CDataObjOutlook, CDataObjOutlook
    {
        /// <summary>An action set not yet loaded: LoadFromXML fills it.</summary>
        public CDataObjOutlookClass()
        {
        }

        internal CDataObjOutlookClass(string sectionName, bool hidden)
        {
            SectionName = sectionName;
            Hidden = hidden;
        }

        public string SectionName { get; private set; }
        public string Name { get { return SectionName; } }
        /// <summary>An action set read from the company (DynaOutlookActions) is installed there.</summary>
        public bool IsInstalled { get { return !string.IsNullOrEmpty(SectionName); } }
        public bool Hidden { get; private set; }

        /// <summary>
        /// Runs the actions written for the section after mails were attached to one of its
        /// records; a company's DynaOutlookActions names the section only, with no action to run.
        /// </summary>
        public void Click(ref EvmeVio.ISection Section)
        {
        }

        /// <summary>Reads the section from a DataObjOutlook element; False for any other document.</summary>
        public bool LoadFromXML(string XML)
        {
            var document = new XmlDocument();
            try { document.LoadXml(XML); }
            catch (XmlException) { return false; }
            if (document.DocumentElement.Name != "DataObjOutlook" || document.DocumentElement.GetAttribute("SectionName").Length == 0)
                return false;
            SectionName = document.DocumentElement.GetAttribute("SectionName");
            return true;
        }

        public string SaveToXML()
        {
            XmlElement element = new XmlDocument().CreateElement("DataObjOutlook");
            element.SetAttribute("SectionName", SectionName);
            return element.OuterXml;
        }

        /// <summary>The company keeps no actions of a section besides its name: its XML is the section's.</summary>
        public string LoadActionsAndSaveToXML()
        {
            return SaveToXML();
        }

        /// <summary>Adds the section to the company's DynaOutlookActions, unless it is there already.</summary>
        public bool Save()
        {
            var connection = (Tordezo.Stubs.Framework.CConnectionClass)new RalleRix.CAppObjectClass().Application.Database.Connection;
            if (Convert.ToInt32(connection.Scalar("SELECT COUNT(*) FROM DynaOutlookActions WHERE SectionName = @p1", SectionName)) == 0)
                connection.NonQuery("INSERT INTO DynaOutlookActions (SectionName) VALUES (@p1)", SectionName);
            return true;
        }

        public void DeleteRecord()
        {
            var connection = (Tordezo.Stubs.Framework.CConnectionClass)new RalleRix.CAppObjectClass().Application.Database.Connection;
            connection.NonQuery("DELETE FROM DynaOutlookActions WHERE SectionName = @p1", SectionName);
        }

        #region Declared by the interfaces, not called: they throw
        public EvmeVio.ISection get_Section() { throw new NotImplementedException(); }
        public void set_Section(ref EvmeVio.ISection p0) { throw new NotImplementedException(); }
        public bool ImportFile(string File) { throw new NotImplementedException(); }
        public bool ImportFileAndSave(string File) { throw new NotImplementedException(); }
        public bool ExportToFile(string File) { throw new NotImplementedException(); }
        public void SetActions(CDataObjOutlook DataObjOutlook) { throw new NotImplementedException(); }
        MSXML2.IXMLDOMElement LormeVio._IXMLSerializable.XMLSerialize(ref MSXML2.IXMLDOMElement Element) { throw new NotImplementedException(); }
        void LormeVio._IXMLSerializable.XMLDeserialize(ref MSXML2.IXMLDOMElement Element) { throw new NotImplementedException(); }
        #endregion
    }
}
