/*
 * Converts between the stored script record and its parts. Load Base64-decodes and decrypts the
 * text, then Deserialize parses the ScriptData XML and accepts it only when its Data element
 * equals an encrypted hash of the rest of the document. Save runs the reverse path. Serialize
 * checks the developer against the licensing data and builds the XML with version, developer,
 * script, attributes and finally the hash; the result is then encrypted and Base64-encoded. Fields
 * hold the parsed state between these calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Xml;
using LormeVio;
using NorriTo;
using EvmeVio;
using PelvaTix;
using System.Collections.Generic;
using Tordezo.Foundation;
using MSXML2;
using Tordezo.Foundation.Security;

namespace Tordezo.Accounting.API
{
    [ProgId("Tordezo.Accounting.API.ScriptHandler.11")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComVisible(true)]
    [Guid("DF38C116-0524-46a5-98D8-969FFE8818E5")] // Warning: do not change
    public class ScriptHandler : IScriptHandler
    {
        const string SCRIPT_VERSION = "1.0";

        string                              _encryptedData = null;
        /// <summary>
        /// Plain XML of the record; set to null when Load gets empty input or the hash check fails,
        /// and rebuilt by Serialize.
        /// </summary>
        string                              _decryptedData = null;
        string                              _script        = null;
        string                              _version       = null;
        IAddonDeveloper                     _developer     = null;
        /// <summary>
        /// Name/value pairs read from Attribute elements; a repeated name keeps the last value
        /// read.
        /// </summary>
        Dictionary<string, string> _attributes    = new Dictionary<string, string>();

        public bool Load(string storedData)
        {
            // The decrypted text is reset first, so empty input leaves nothing from an earlier
            // load and Deserialize returns false.
            _encryptedData = storedData;
            _decryptedData = null;
            if (!string.IsNullOrEmpty(_encryptedData))
            {
                CEncrypt     encrypt      = new CEncryptClass();
                CBase64      base64       = new CBase64Class();
                // The text is Base64-decoded before decryption, the reverse of the order in Save.
                _decryptedData = encrypt.DecryptData(base64.Decode(_encryptedData),"SCRIPT_DATA_KEY_PLACEHOLDER", false, false);
                if (Marshal.IsComObject(base64))
                    Marshal.ReleaseComObject(base64);
                if (Marshal.IsComObject(encrypt))
                    Marshal.ReleaseComObject(encrypt);
            }

            return Deserialize();
        }
        public bool Save(ref string storedData)
        {
            if (!Serialize())
                return false;

            CEncrypt encrypt  = new CEncryptClass();
            CBase64  base64   = new CBase64Class();

            // Encryption runs before Base64 encoding, which is why Load decodes before decrypting.
            storedData              = base64.Encode(encrypt.EncryptData(_decryptedData, "SCRIPT_DATA_KEY_PLACEHOLDER",false,false));
            if (Marshal.IsComObject(base64))
                Marshal.ReleaseComObject(base64);
            if (Marshal.IsComObject(encrypt))
                Marshal.ReleaseComObject(encrypt);
            return true;
        }
        /// <summary>
        /// Falls back to the licensing data when the record had no Developer element; stays null
        /// when no developer is licensed.
        /// </summary>
        public IAddonDeveloper Developer
        {
            get
            {
                if (_developer == null)
                    GetDeveloperData(ref _developer);
                return _developer;
            }
        }

        public bool CanEdit
        {
            // With no developer loaded, editing is allowed; otherwise the record's developer code
            // and prefix must match the licensed ones.
            get { return _developer == null ? true : ValidateDeveloperData(_developer); }
        }
        public void SetScript(string script)
        {
            _script = script;
        }
        internal string GetScript()
        {
            return _script;
        }


        bool Deserialize()
        {
            if (!string.IsNullOrEmpty(_decryptedData))
            {
                XmlDocument document = new XmlDocument();
                string      dataHash = null;

                // With XmlResolver set to null, LoadXml does not fetch external DTDs or entities.
                document.XmlResolver = null;
                document.LoadXml(_decryptedData);
                // Any other root returns false without clearing the fields.
                if (document.DocumentElement != null && document.DocumentElement.Name == "ScriptData")
                {
                    foreach (XmlAttribute attribute in document.DocumentElement.Attributes)
                    {
                        switch (attribute.Name)
                        {
                            case "version":
                                _version = Convert.ToString(attribute.Value);
                                break;
                        }
                    }
                    // Unknown element names are ignored, and a later element of a known name
                    // overwrites what an earlier one set.
                    foreach (XmlElement element in document.DocumentElement.ChildNodes)
                    {
                        switch (element.Name)
                        {
                            case "Developer":
                                _developer = new CAddonDeveloperClass();
                                IXMLSerializable serializable = ((IXMLSerializable)_developer);
                                
                                // The Developer element is read into a fresh developer object
                                // through its IXMLSerializable interface.
                                Tordezo.Foundation.Utils.LoadSerializerFromNode(element, serializable);
                                break;
                            case "Script":
                                _script = null;
                                // Only a Script element whose children are all CDATA sections
                                // counts, their data joined; any other content leaves the script null.
                                string joined = string.Empty;
                                // Example: CDATA children "a]]" and ">b" join to "a]]>b"; a
                                // non-CDATA child sets joined to null, and it stays null for the
                                // rest of the loop.
                                foreach (XmlNode child in element.ChildNodes)
                                    joined = (joined == null || !(child is XmlCDataSection)) ? null : joined + ((XmlCDataSection)child).Data;
                                // With no children the script stays null rather than becoming
                                // empty.
                                if (element.ChildNodes.Count >= 1)
                                    _script = joined;
                                break;
                            case "Data":
                                dataHash = element.InnerText;
                                break;
                            case "Attribute":
                                _attributes[element.Attributes.GetNamedItem("name").Value] = element.InnerText;
                                break;
                        }
                    }
                    bool matches = false;

                    // Data is removed before hashing, so the hash covers the same XML that
                    // Serialize hashed before it appended Data.
                    if (!string.IsNullOrEmpty(dataHash))
                    {
                        document.DocumentElement.RemoveChild(document.SelectSingleNode("//Data"));
                        // If the script text was changed after saving, the hash differs, matches
                        // stays false, and the decrypted text, script and attributes are
                        // discarded.
                        matches = dataHash == GetEncryptedHashData(document.OuterXml);
                    }
                    if (matches)
                        return true;
                    _decryptedData = null;
                    _script        = null;
                    _attributes.Clear();
                }
            }

            return false;
        }

        /// <summary>
        /// Builds a record only when a developer is available: with none loaded it takes the
        /// licensed one, otherwise the loaded one must match the license.
        /// </summary>
        bool Serialize()
        {
            XmlDocument document     = new XmlDocument();
            XmlElement    scriptData   = null;

            if (_developer == null)
            {
                if (!GetDeveloperData(ref _developer))
                    return false;
            }
            else if (!ValidateDeveloperData(_developer))
                return false;

            // A record loaded with a version keeps it; otherwise the current version is written.
            if (string.IsNullOrEmpty(_version))
                _version = SCRIPT_VERSION;

            scriptData = document.CreateElement("ScriptData");
            scriptData.SetAttribute("version",_version);
            
            document.AppendChild(scriptData);

            // The developer serializes into an MSXML element, so it is written in a scratch MSXML
            // document and its XML text is parsed into this XmlDocument.
            IXMLDOMDocument2 xmlDoc = Tordezo.Foundation.Instances.Application.Utils.CreateXMLDocument();

            xmlDoc.appendChild(xmlDoc.createElement("Auto"));

            IXMLDOMElement developer = (IXMLDOMElement)xmlDoc.documentElement.appendChild(xmlDoc.createElement("Developer"));

            IXMLSerializable serializable = ((IXMLSerializable)_developer);
            xmlDoc.documentElement.appendChild(serializable.XMLSerialize(ref developer));

            scriptData = document.CreateElement("Auto");
            // Parsing into a scratch element and moving its first child copies the Developer
            // element across the two documents.
            scriptData.InnerXml = developer.xml;
            document.DocumentElement.AppendChild(scriptData.FirstChild);

            scriptData = document.CreateElement("Script");
            document.DocumentElement.AppendChild(scriptData);
            // "]]>" cannot appear inside one CDATA section, so the script "a]]>b" splits into "a"
            // and "b" and is written as "a]]" and ">b"; a null script becomes one empty section
            // and reads back as "".
            string[] scriptParts = (_script ?? string.Empty).Split(new string[] { "]]>" }, StringSplitOptions.None);
            for (int i = 0; i < scriptParts.Length; i++)
                scriptData.AppendChild(document.CreateCDataSection((i > 0 ? ">" : "") + scriptParts[i] + (i < scriptParts.Length - 1 ? "]]" : "")));

            foreach (string key in _attributes.Keys)
            {
                scriptData = document.CreateElement("Attribute");
                scriptData.SetAttribute("name", key);
                scriptData.InnerText = _attributes[key];
                document.DocumentElement.AppendChild(scriptData);
            }

            // The hash is taken before Data is appended, matching what Deserialize rebuilds by
            // removing Data.
            scriptData          = document.CreateElement("Data");
            scriptData.InnerText = GetEncryptedHashData(document.OuterXml);

            document.DocumentElement.AppendChild(scriptData);

            // This plain XML is what Save encrypts.
            _decryptedData      = document.OuterXml;
            return true;
        }
        /// <summary>
        /// Hashes the XML text, reads the hash bytes as UTF-16 to get a string, and encrypts that
        /// string. Both Serialize and Deserialize compare these encrypted strings, so the same
        /// input must give the same output.
        /// </summary>
        string GetEncryptedHashData(string value)
        {
            CEncrypt encrypt = new CEncryptClass();
            CHash    hash    = new CHashClass();
            string    encryptedHash = encrypt.EncryptData(System.Text.Encoding.Unicode.GetString(hash.HashText(value)), "SCRIPT_HASH_KEY_PLACEHOLDER",false, true);
            if (Marshal.IsComObject(encrypt))
                Marshal.ReleaseComObject(encrypt);
            if (Marshal.IsComObject(hash))
                Marshal.ReleaseComObject(hash);
            return encryptedHash;
        }
        /// <summary>
        /// Returns false for a null developer, when no licensed developer exists, or when the given
        /// code or prefix is empty; otherwise both must equal the licensed values.
        /// </summary>
        bool ValidateDeveloperData(IAddonDeveloper developer)
        {
            IAddonDeveloper tempDeveloper = null;
            if (developer == null)
                return false;

            if (GetDeveloperData(ref tempDeveloper))
            {
                if (!string.IsNullOrEmpty(developer.DevCode) && !string.IsNullOrEmpty(developer.DevPrefix))
                    return developer.DevCode  == tempDeveloper.DevCode &&
                           developer.DevPrefix == tempDeveloper.DevPrefix;
            }
            return false;
        }
        /// <summary>
        /// Replaces developer only when the licensing helper reports data; on false the ref
        /// argument keeps its previous value.
        /// </summary>
        bool GetDeveloperData(ref IAddonDeveloper developer)
        {
            string   devCode         = string.Empty;
            string   devPrefix       = string.Empty;

            if (LicensingHelper.GetDeveloperData(ref devCode, ref devPrefix))
            {
                developer           = new CAddonDeveloperClass();
                developer.DevCode   = devCode;
                developer.DevPrefix = devPrefix;

                return true;
            }
            return false;
        }
    }
}
