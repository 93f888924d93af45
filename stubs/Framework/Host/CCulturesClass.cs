// Framework stand-in: a list of cultures (RalleRix.CCultures, RalleRix.CCulturesClass), keyed by LCID (four hex digits) and
// add-on id; read from and written to a cultures file such as usercultures.xml:
// <data><Culture LCID-Hex="040C" AddonId="{…}" Name="fr-CA" EnglishName="French" …/>…</data>.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Xml;

namespace RalleRix
{
    /// <summary>
    /// Framework stand-in: one culture (RalleRix.CCultureClass), as the core creates it with New
    /// and fills it.
    /// </summary>
    public class CCultureClass : Tordezo.Stubs.Framework.CCultureClass, CCulture
    {
        public CCultureClass() : base("0000", "")
        {
        }

        internal CCultureClass(string lcidHex, string name) : base(lcidHex, name)
        {
        }

        #region Declared by the interfaces, not called: they throw
        global::LormeVio.BaseCultureEnum global::RalleRix._CCulture.GetBaseCulture() { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::RalleRix._CCulture.Compare(global::LormeVio.IComparable Element) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::RalleRix._CCulture.StringCompare(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::RalleRix._CCulture.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CCulture.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::LormeVio._IComparable.Compare(global::LormeVio.IComparable Element) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::LormeVio._IComparable.StringCompare(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    public class CCulturesClass : CCultures, LormeVio.IXMLSerializable
    {
        readonly List<LormeVio.ICulture> _cultures = new List<LormeVio.ICulture>();

        static readonly string[] Fields = { "EnglishName", "DisplayName", "Name", "LCID-Hex", "AddonId", "ParentCulture", "FallbackCulture", "Version", "AddonLicenseType" };

        public string GetCultureKey(string Lcid, string AddonId = "")
        {
            return (Lcid ?? "") + (AddonId ?? "");
        }

        int Find(object index)
        {
            if (index is string)
                return _cultures.FindIndex(c => string.Equals(GetCultureKey(c.LCIDHex, c.AddonId), (string)index, StringComparison.OrdinalIgnoreCase)
                                             || string.Equals(c.LCIDHex, (string)index, StringComparison.OrdinalIgnoreCase));
            return Convert.ToInt32(index) - 1;
        }

        /// <summary>The culture of the key (LCID, or LCID and add-on id) or 1-based position; null when none.</summary>
        public LormeVio.ICulture this[object Index]
        {
            get
            {
                int i = Find(Index);
                return i < 0 || i >= _cultures.Count ? null : _cultures[i];
            }
        }

        public void Add(LormeVio.ICulture Culture)
        {
            _cultures.Add(Culture);
        }

        /// <summary>Puts the culture in place of the one with its key, or adds it.</summary>
        public LormeVio.ICulture Replace(LormeVio.ICulture Culture)
        {
            int i = Find(GetCultureKey(Culture.LCIDHex, Culture.AddonId));
            if (i < 0)
                _cultures.Add(Culture);
            else
                _cultures[i] = Culture;
            return Culture;
        }

        public bool ContainsLcid(string Lcid, string AddonId = "")
        {
            return Find(GetCultureKey(Lcid, AddonId)) >= 0;
        }

        public void Remove(object Index)
        {
            int i = Find(Index);
            if (i >= 0 && i < _cultures.Count)
                _cultures.RemoveAt(i);
        }

        public IEnumerator GetEnumerator()
        {
            return _cultures.GetEnumerator();
        }

        public VBA.Collection GetSupportedCultures()
        {
            VBA.Collection collection = new Tordezo.Stubs.Framework.CollectionClass();
            foreach (LormeVio.ICulture culture in _cultures)
            {
                object item = culture, key = Type.Missing, before = Type.Missing, after = Type.Missing;
                collection.Add(ref item, ref key, ref before, ref after);
            }
            return collection;
        }

        public bool LoadFromFile(string Filename, bool IsUserCulture = false)
        {
            var document = new XmlDocument();
            try
            {
                document.Load(Filename);
            }
            catch (Exception)
            {
                return false;
            }
            foreach (XmlElement element in document.DocumentElement.SelectNodes("Culture"))
            {
                var culture = new CCultureClass(element.GetAttribute("LCID-Hex"), element.GetAttribute("Name"));
                culture.EnglishName = element.GetAttribute("EnglishName");
                culture.DisplayName = element.GetAttribute("DisplayName");
                culture.AddonId = element.GetAttribute("AddonId");
                culture.ParentCulture = element.GetAttribute("ParentCulture");
                culture.FallbackCulture = element.GetAttribute("FallbackCulture");
                culture.Version = element.GetAttribute("Version");
                culture.AddonLicenseType = element.GetAttribute("AddonLicenseType");
                Replace(culture);
            }
            return true;
        }

        /// <summary>Writes one Culture element per culture into the element and returns it.</summary>
        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            foreach (LormeVio.ICulture culture in _cultures)
            {
                MSXML2.IXMLDOMElement child = Element.ownerDocument.createElement("Culture");
                string[] values = { culture.EnglishName, culture.DisplayName, culture.Name, culture.LCIDHex, culture.AddonId, culture.ParentCulture, culture.FallbackCulture, culture.Version, culture.AddonLicenseType };
                for (int i = 0; i < Fields.Length; i++)
                    child.setAttribute(Fields[i], values[i] ?? "");
                Element.appendChild(child);
            }
            return Element;
        }

        #region Declared by the interfaces, not called: they throw
        void global::RalleRix._CCultures.Sort() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CCultures.ContainsCulture(global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CCultures.AddCulture(global::System.String EnglishName, global::System.String DisplayName, global::System.String Name, global::System.Int32 Lcid, global::System.String LCIDHex, global::System.String ParentCulture, global::System.String FallbackCulture, global::System.String AddonId) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CCultures.Clear() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CCultures.LoadFromXML(global::System.String XML) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Framework stand-in: the language resources helper (RalleRix.CResourcesHelper): the user
    /// cultures file (usercultures.xml) and the installed cultures of the user resources folder.
    /// </summary>
    public class CResourcesHelperClass : RalleRix.CResourcesHelper
    {
        readonly string _path;

        internal CResourcesHelperClass(string path)
        {
            _path = path;
        }

        public RalleRix.CCulturesHelper LoadUserCulturesHelper()
        {
            return new CCulturesHelperClass(System.IO.Path.Combine(_path, "usercultures.xml"));
        }

        public RalleRix.CCulturesHelper InstalledCulturesHelper
        {
            get { return LoadUserCulturesHelper(); }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::RalleRix._CResourcesHelper.UpdateSystemResource() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CResourcesHelper.InstallDatabaseResources(global::LormeVio.IProgress Progess, global::System.String AddonId) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CResourcesHelper.InstallSystemResource(global::System.String Lcid, global::RalleRix.CCulturesHelper CulturesHelper) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CCulturesHelper global::RalleRix._CResourcesHelper.LoadStockCulturesHelper() { throw new global::System.NotImplementedException(); }
        #endregion
    }

    /// <summary>
    /// Framework stand-in: one cultures file (RalleRix.CCulturesHelper).
    /// </summary>
    public class CCulturesHelperClass : RalleRix.CCulturesHelper
    {
        readonly string _file;

        internal CCulturesHelperClass(string file)
        {
            _file = file;
        }

        /// <summary>
        /// The product's own cultures carry no add-on id, or, as the system language resource, no
        /// add-on licence type; an installed add-on's culture has both.
        /// </summary>
        public bool IsTordezoAddon(string AddonId)
        {
            var cultures = new RalleRix.CCulturesClass();
            cultures.LoadFromFile(_file);
            foreach (LormeVio.ICulture culture in cultures)
                if (!string.IsNullOrEmpty(AddonId) && culture.AddonId == AddonId)
                    return string.IsNullOrEmpty(culture.AddonLicenseType);
            return string.IsNullOrEmpty(AddonId);
        }

        /// <summary>The add-on id of the file's culture of the LCID; empty when it has none.</summary>
        public string GetCultureAddonId(string Lcid)
        {
            var cultures = new RalleRix.CCulturesClass();
            cultures.LoadFromFile(_file);
            LormeVio.ICulture culture = cultures[Lcid];
            return culture == null ? string.Empty : culture.AddonId;
        }

        /// <summary>The file's Culture elements.</summary>
        public MSXML2.IXMLDOMNodeList GetCulturesList()
        {
            var document = new XMLDOMDocument();
            document.load(_file);
            return document.selectNodes("/data/Culture");
        }
    }
}
