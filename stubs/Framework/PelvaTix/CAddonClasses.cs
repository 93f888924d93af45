// Framework stand-in: the parts of an add-on that the core lends it (PelvaTix.CAddonId,
// CAddonLicensing, CAddonLoader): its identification, its licensing, which the stand-in never
// grants, and the loader that reads the add-on from its document. Each is written to and read
// from its element's attributes; an add-on's languages are one attribute, Languages="040C;0409".
using System;
using System.Runtime.InteropServices;

namespace PelvaTix
{
    [ProgId("PelvaTix.CAddonId")]
    public class CAddonIdClass : CAddonId, EvmeVio.IAddonId, LormeVio.IXMLSerializable
    {
        const string IdKey = "{ADDON-ID-CRYPT-KEY-PLACEHOLDER}";
        static readonly string[] Attributes = { "ID", "Name", "Version", "Category", "Summary", "Details", "FrameworkVersion", "FrameworkMinVersion", "FrameworkMaxVersion" };

        public string ID { get; set; }
        public string Name { get; set; }
        public string Version { get; set; }
        public string PrivateKey { get; set; }
        public string Category { get; set; }
        public string Summary { get; set; }
        public string Details { get; set; }
        public string FrameworkVersion { get; set; }
        public string FrameworkMinVersion { get; set; }
        public string FrameworkMaxVersion { get; set; }
        public VBA.Collection Languages { get; set; }
        public string EncryptedId { get { return new NorriTo.CEncryptClass().EncryptData(ID ?? "", IdKey, false, true); } }
        public string EncryptedPrivateKey { get { return new NorriTo.CEncryptClass().EncryptData(PrivateKey ?? "", IdKey, false, true); } }

        public string NewGuid()
        {
            return Guid.NewGuid().ToString("B").ToUpper();
        }

        /// <summary>"1.0.3" becomes "1.0.4"; a version without a numeric last part gets ".1".</summary>
        public void IncrementRevision()
        {
            string[] parts = (Version ?? "").Split('.');
            int revision;
            if (int.TryParse(parts[parts.Length - 1], out revision))
            {
                parts[parts.Length - 1] = (revision + 1).ToString();
                Version = string.Join(".", parts);
            }
            else
                Version = (Version ?? "") + ".1";
        }

        string Get(string name)
        {
            switch (name)
            {
                case "ID": return ID; case "Name": return Name; case "Version": return Version;
                case "Category": return Category; case "Summary": return Summary; case "Details": return Details;
                case "FrameworkVersion": return FrameworkVersion; case "FrameworkMinVersion": return FrameworkMinVersion;
                default: return FrameworkMaxVersion;
            }
        }

        void Set(string name, string value)
        {
            switch (name)
            {
                case "ID": ID = value; break; case "Name": Name = value; break; case "Version": Version = value; break;
                case "Category": Category = value; break; case "Summary": Summary = value; break; case "Details": Details = value; break;
                case "FrameworkVersion": FrameworkVersion = value; break; case "FrameworkMinVersion": FrameworkMinVersion = value; break;
                default: FrameworkMaxVersion = value; break;
            }
        }

        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            foreach (string name in Attributes)
                Element.setAttribute(name, Get(name) ?? "");
            var languages = new System.Collections.Generic.List<string>();
            if (Languages != null)
                foreach (object language in Languages)
                    languages.Add(Convert.ToString(language));
            Element.setAttribute("Languages", string.Join(";", languages));
            return Element;
        }

        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element)
        {
            foreach (string name in Attributes)
            {
                object value = Element.getAttribute(name);
                if (value != null && !(value is DBNull))
                    Set(name, Convert.ToString(value));
            }
            object languages = Element.getAttribute("Languages");
            Languages = new Tordezo.Stubs.Framework.CollectionClass();
            if (languages != null && !(languages is DBNull))
                foreach (string language in Convert.ToString(languages).Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries))
                {
                    object item = language, key = Type.Missing, before = Type.Missing, after = Type.Missing;
                    Languages.Add(ref item, ref key, ref before, ref after);
                }
        }
    }

    [ProgId("PelvaTix.CAddonLicensing")]
    public class CAddonLicensingClass : CAddonLicensing, EvmeVio.IAddonLicensing, LormeVio.IXMLSerializable
    {
        public EvmeVio.IAddon Addon { get; set; }
        public EvmeVio.LicenseType RequiresLicense { get; set; }

        /// <summary>The stand-in grants no add-on licence: no edit, no copy, no user licence.</summary>
        public bool AllowEdit() { return false; }
        public bool AllowCopy() { return false; }
        public bool ValidateUserLicense(ref int DaysLeft, ref bool SourceAccess)
        {
            DaysLeft = 0;
            SourceAccess = false;
            return false;
        }
        public int RetrieveDaysLeft() { return 0; }

        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            Element.setAttribute("RequiresLicense", ((int)RequiresLicense).ToString());
            return Element;
        }

        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element)
        {
            object value = Element.getAttribute("RequiresLicense");
            if (value != null && !(value is DBNull) && Convert.ToString(value).Length > 0)
                RequiresLicense = (EvmeVio.LicenseType)Convert.ToInt32(value);
        }

        #region Declared by the interfaces, not called: they throw
        void _CAddonLicensing.ReturnPluginAccessData(string GUID, string PrivateKey, ref DateTime ExpirationDate, ref string PluginType, ref string PluginCode, ref bool CheckTrialDayLeft) { throw new NotImplementedException(); }
        #endregion
    }

    [ProgId("PelvaTix.CAddonLoader")]
    public class CAddonLoaderClass : CAddonLoader, EvmeVio.IAddonLoader
    {
        public EvmeVio.IAddon Addon { get; set; }

        /// <summary>The add-on reads itself from the document's root element.</summary>
        public bool LoadFromDocument(MSXML2.IXMLDOMDocument2 Document)
        {
            MSXML2.IXMLDOMElement root = Document.documentElement;
            if (root == null)
                return false;
            ((LormeVio.IXMLSerializable)Addon).XMLDeserialize(ref root);
            return true;
        }

        public bool LoadFromXML(string XML)
        {
            var document = new Tordezo.Stubs.Framework.XMLDOMDocument();
            return document.loadXML(XML) && LoadFromDocument(document);
        }

        public bool LoadFromFile(string Filename)
        {
            return LoadFromXML(System.IO.File.ReadAllText(Filename));
        }

        public MSXML2.IXMLDOMElement Serialize(MSXML2.IXMLDOMElement Element)
        {
            return ((LormeVio.IXMLSerializable)Addon).XMLSerialize(ref Element);
        }

        #region Declared by the interfaces, not called: they throw
        bool _CAddonLoader.ValidateXMLContents(MSXML2.IXMLDOMElement Element) { throw new NotImplementedException(); }
        bool EvmeVio._IAddonLoader.ValidateXMLContents(MSXML2.IXMLDOMElement Element) { throw new NotImplementedException(); }
        #endregion
    }
}
