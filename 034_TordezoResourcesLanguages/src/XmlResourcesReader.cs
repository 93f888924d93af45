using System;
using System.Collections.Generic;
using System.Xml;
using System.IO;
using System.Linq;

namespace Tordezo.Resources.Languages
{
    internal class XmlResourcesReader
    {
        #region Fields

        /// <summary>
        /// Resources
        /// </summary>
        private List<Resource> _resources;

        /// <summary>
        /// The current resource
        /// </summary>
        private Resource _clsCurrentResource;

        /// <summary>
        /// LCID
        /// </summary>
        private string _lcid;

        /// <summary>
        /// GUID
        /// </summary>
        private string _guid;

        #endregion


        #region Properties and indexers

        /// <summary>
        /// Gets collection of resources
        /// </summary>
        /// <value>
        /// The resources.
        /// </value>
        public List<Resource> Resources
        {
            get { return _resources; }
        }

        /// <summary>
        /// Gets the language
        /// </summary>
        /// <value>
        /// The language.
        /// </value>
        public string Lcid
        {
            get { return _lcid; }
        }

        /// <summary>
        /// Gets the GUID
        /// </summary>
        /// <value>
        /// The GUID.
        /// </value>
        public string Guid
        {
            get { return _guid; }
        }

        #endregion


        #region Constructors

        /// <summary>
        /// Initializes a new instance of the <see cref="XmlResourcesReader"/> class.
        /// </summary>
        public XmlResourcesReader()
        {
            _resources = new List<Resource>();
        }

        #endregion


        #region Methods

        /// <summary>
        /// Loads the resource from XML file.
        /// </summary>
        /// <param name="XmlFileName">Name of the XML file.</param>
        /// <returns></returns>
        public bool LoadResourceFromXmlFile(string XmlFileName)
        {
            return LoadResource(new XmlTextReader(XmlFileName));
        }

        /// <summary>
        /// Loads the resource from XML.
        /// </summary>
        /// <param name="xml">The XML.</param>
        /// <returns></returns>
        public bool LoadResourceFromXml(string xml)
        {
            return LoadResource(new XmlTextReader(new StringReader(xml)));
        }

        /// <summary>
        /// Loads the resource
        /// </summary>
        /// <param name="reader">Reader</param>
        /// <returns></returns>
        private bool LoadResource(XmlTextReader reader)
        {
            Resource clsCurrentResource = null;
            string schemaVer = null;
            reader.WhitespaceHandling = WhitespaceHandling.None;
            // With no resolver, external entities and DTD references are never fetched while
            // reading.
            reader.XmlResolver = null;

            try
            {
                while (reader.Read())
                {
                    if (reader.NodeType == XmlNodeType.Element)
                    {
                        switch (reader.Name)
                        {
                            case "language":
                                schemaVer = reader.GetAttribute("schemaVersion");
                                // The whole load aborts unless the root declares schemaVersion
                                // exactly "2"; a missing attribute gives null and fails here too.
                                if (schemaVer != "2")
                                {
                                    throw (new XmlException("Wrong schema version : '" + schemaVer + "', expected : '2'."));
                                }
                                _lcid = reader.GetAttribute("lcid");
                                _guid = reader.GetAttribute("guid");
                                break;

                            case "project":
                                clsCurrentResource = new Resource();
                                // The resource is added before Init, so if Init or a count
                                // conversion throws, a partly set up entry stays in the list.
                                _resources.Add(clsCurrentResource);
                                // Each project copies the lcid read so far, so a project placed
                                // before the language element gets null.
                                clsCurrentResource.LCID = _lcid;
                                string empty = GetSafeAttribute(reader, "empty");
                                int iEmpty = 0;
                                if (!string.IsNullOrEmpty(empty))
                                {
                                    // An empty or missing "empty" attribute means 0; a non-numeric
                                    // value still throws a FormatException.
                                    iEmpty = Convert.ToInt32(empty);
                                }

                                // A missing "count" gives null, which Convert.ToInt32 turns into 0
                                // rather than throwing.
                                clsCurrentResource.Init(reader.GetAttribute("name"), Convert.ToInt32(reader.GetAttribute("count")),
                                    iEmpty);
                                break;

                            case "entry":
                                // Entries that come before any project element are skipped.
                                if (clsCurrentResource != null)
                                {
                                    // ReadString moves the reader past the entry text, so the next
                                    // Read continues after it.
                                    clsCurrentResource.AddEntry(Convert.ToInt32(reader.GetAttribute("id")), reader.ReadString());
                                }
                                break;
                        }
                    }
                }
            }
            finally
            {
                // Closes the reader, and with it the file or string source, even when a format
                // error stops the load.
                reader.Close();
            }

            // Errors surface as exceptions rather than a false result, and earlier loads keep
            // their resources since the list is never cleared.
            return true;
        }

        /// <summary>
        /// Gets attributes values silence
        /// </summary>
        /// <param name="reader"></param>
        /// <param name="name"></param>
        /// <returns></returns>
        private static string GetSafeAttribute(XmlTextReader reader, string name)
        {
            try
            {
                return reader.GetAttribute(name);
            }
            catch (Exception)
            {
                // Any failure while reading the attribute is treated as if it were absent.
                return string.Empty;
            }
        }

        #endregion
    }
}
