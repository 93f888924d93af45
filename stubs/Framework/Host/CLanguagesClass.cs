// Framework stand-in: the languages of the user interface (RalleRix.CLanguages). Texts come from
// the language files of the framework's Languages folder, in the format that 034 reads:
// <language schemaVersion="2" lcid="0409"><project name="Common"><entry id="256">text</entry>…
// defaultlanguage.xml holds the default culture; a text missing in the display culture is taken
// from it, and the other files of its culture (language add-ons) take precedence over it. The user
// resources folder (~/.config/Tordezo/Languages, shared by the programs) holds the installed
// cultures, usercultures.xml, and their texts, resource/<AddonId>.xml; the first start installs
// there the framework's own (the system language resource). The system's cultures are those that
// .NET knows.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Resources;
using System.Xml;

namespace Tordezo.Stubs.Framework
{
    public class CLanguagesClass : RalleRix.CLanguages
    {
        const string DefaultFile = "defaultlanguage.xml";
        readonly string _path;
        readonly string _userPath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Tordezo"), "Languages");
        readonly CAppEventsClass _events;
        // lcid hex -> "project|id" -> text
        readonly Dictionary<string, Dictionary<string, string>> _texts = new Dictionary<string, Dictionary<string, string>>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, CCultureClass> _cultures = new Dictionary<string, CCultureClass>(StringComparer.OrdinalIgnoreCase);
        CCultureClass _default;
        CCultureClass _display;
        CCultureClass _xml;

        internal CLanguagesClass(string path, CAppEventsClass events)
        {
            _path = path;
            _events = events;
            if (!File.Exists(Path.Combine(_userPath, "usercultures.xml")) && File.Exists(Path.Combine(path, "usercultures.xml")))
            {
                Directory.CreateDirectory(Path.Combine(_userPath, "resource"));
                foreach (string file in Directory.GetFiles(Path.Combine(path, "resource")))
                    File.Copy(file, Path.Combine(Path.Combine(_userPath, "resource"), Path.GetFileName(file)), true);
                File.Copy(Path.Combine(path, "usercultures.xml"), Path.Combine(_userPath, "usercultures.xml"));
            }
            if (Directory.Exists(path))
                foreach (string file in Directory.GetFiles(path, "*.xml").OrderBy(f => !string.Equals(Path.GetFileName(f), DefaultFile, StringComparison.OrdinalIgnoreCase)))
                {
                    CCultureClass culture = Load(file);
                    if (culture != null && string.Equals(Path.GetFileName(file), DefaultFile, StringComparison.OrdinalIgnoreCase))
                        _default = culture;
                }
            if (_default == null)
                _default = new CCultureClass("0409", "English");
            _display = _default;
            _xml = _default;
        }

        CCultureClass Load(string file)
        {
            var document = new XmlDocument();
            document.Load(file);
            XmlElement language = document.DocumentElement;
            if (language.Name != "language" || language.GetAttribute("schemaVersion") != "2")
                return null;
            string lcid = language.GetAttribute("lcid");
            Read(language, lcid);
            CCultureClass culture;
            if (!_cultures.TryGetValue(lcid, out culture))
                _cultures[lcid] = culture = new CCultureClass(lcid, language.GetAttribute("name"));
            return culture;
        }

        /// <summary>Adds the texts of the language element to those of the key (an LCID, or an LCID and add-on id).</summary>
        void Read(XmlElement language, string key)
        {
            Dictionary<string, string> texts;
            if (!_texts.TryGetValue(key, out texts))
                _texts[key] = texts = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            foreach (XmlElement project in language.SelectNodes("project"))
                foreach (XmlElement entry in project.SelectNodes("entry"))
                    texts[project.GetAttribute("name") + "|" + entry.GetAttribute("id")] = entry.InnerText;
        }

        /// <summary>The key of an installed add-on culture's texts, read from its resource file on first use; null for a culture with no add-on.</summary>
        string AddonKey(LormeVio.ICulture culture)
        {
            if (string.IsNullOrEmpty(culture.AddonId))
                return null;
            string key = culture.LCIDHex + culture.AddonId, file = Path.Combine(Path.Combine(_userPath, "resource"), culture.AddonId + ".xml");
            if (!_texts.ContainsKey(key) && File.Exists(file))
            {
                var document = new XmlDocument();
                document.Load(file);
                Read(document.DocumentElement, key);
            }
            return key;
        }

        /// <summary>
        /// The folder of the display culture's file-based texts, &lt;project&gt;.resources: the language
        /// files' folder for the default culture, else the culture's folder of the user resources
        /// folder, which SetDisplayCulture fills.
        /// </summary>
        public string LanguagePath { get { return _display == _default ? _path : Path.Combine(_userPath, _display.LCIDHex + _display.AddonId); } }

        /// <summary>Writes the display culture's texts (Find's: add-on, culture, then default) of each project into LanguagePath.</summary>
        void WriteResources()
        {
            Directory.CreateDirectory(LanguagePath);
            var keys = TextsKeys(_display).SelectMany(k => _texts[k].Keys).Distinct().Select(k => k.Split('|'));
            foreach (IGrouping<string, string[]> project in keys.GroupBy(k => k[0]))
                using (var writer = new ResourceWriter(Path.Combine(LanguagePath, project.Key + ".resources")))
                    foreach (string[] key in project)
                        writer.AddResource(key[1], Find(int.Parse(key[1]), project.Key, null, null));
        }

        /// <summary>The keys of the culture's texts in the order they are looked up: its add-on's, its own, the default culture's.</summary>
        IEnumerable<string> TextsKeys(LormeVio.ICulture culture)
        {
            return new[] { AddonKey(culture), culture.LCIDHex, _default.Key }.Where(k => k != null && _texts.ContainsKey(k));
        }

        static List<RalleRix.CCultureClass> _systemCultures;

        /// <summary>The installed cultures, then the system's other cultures.</summary>
        public RalleRix.CCultures Cultures
        {
            get
            {
                var cultures = (RalleRix.CCulturesClass)GetInstalledLanguages();
                if (_systemCultures == null)
                {
                    _systemCultures = new List<RalleRix.CCultureClass>();
                    foreach (CultureInfo info in CultureInfo.GetCultures(CultureTypes.AllCultures))
                        if (info.LCID > 0 && info.LCID < 0x1000 && info.LCID != CultureInfo.InvariantCulture.LCID)
                            _systemCultures.Add(new RalleRix.CCultureClass(info.LCID.ToString("X4"), info.Name) { EnglishName = info.EnglishName, DisplayName = info.NativeName, OEMCodePage = info.TextInfo.OEMCodePage });
                }
                foreach (RalleRix.CCultureClass culture in _systemCultures)
                    if (!_cultures.ContainsKey(culture.LCIDHex))
                        cultures.Add(culture);
                return cultures;
            }
        }

        public RalleRix.CResourcesHelper ResourcesHelper { get { return new CResourcesHelperClass(_userPath); } }

        /// <summary>The display culture's LCID, followed by its add-on id when NeedFullCultureId is set.</summary>
        public string GetDisplayLanguageIdent(bool NeedFullCultureId = false)
        {
            return _display.LCIDHex + (NeedFullCultureId ? _display.AddonId : "");
        }

        /// <summary>
        /// The cultures the user interface can show: those of the language files, then those of the
        /// user cultures file, but the product's own (no add-on licence type) that a language file
        /// already gives, such as the system language resource installed from it.
        /// </summary>
        public RalleRix.CCultures GetInstalledLanguages(bool CheckUserCultureLicence = false)
        {
            var cultures = new RalleRix.CCulturesClass();
            var installed = new RalleRix.CCulturesClass();
            foreach (CCultureClass culture in _cultures.Values)
                cultures.Replace(culture);
            installed.LoadFromFile(Path.Combine(_userPath, "usercultures.xml"));
            foreach (LormeVio.ICulture culture in installed)
                if (!_cultures.ContainsKey(culture.LCIDHex) || !string.IsNullOrEmpty(culture.AddonLicenseType))
                    cultures.Replace(culture);
            return cultures;
        }
        public string GetUserResourcesPath() { return _userPath; }
        public LormeVio.IResources GetResources() { return new ResourcesClass(this); }
        public LormeVio.ICulture DefaultCulture { get { return _default; } }
        public LormeVio.ICulture DisplayCulture { get { return _display; } }
        public LormeVio.ICulture XMLCulture { get { return _xml; } }

        /// <summary>
        /// The text of the id in the project, in the culture (Nothing: the display culture): its
        /// add-on's, else its language file's; else in the default culture; Nothing when none has
        /// it. Variables fill {0}, {1}….
        /// </summary>
        internal string Find(int id, string projectName, LormeVio.ICulture culture, object[] variables)
        {
            string key = projectName + "|" + id;
            string text = null;
            culture = culture ?? _display;
            foreach (string textsKey in TextsKeys(culture))
                if (text == null)
                    _texts[textsKey].TryGetValue(key, out text);
            if (text != null && variables != null && variables.Length > 0)
                text = string.Format(text, variables);
            return text;
        }

        public string GetText(int ID, string ProjectName, ref object[] Variables)
        {
            return Find(ID, ProjectName, null, Variables) ?? "";
        }

        internal string GetText(int ID, string ProjectName)
        {
            return Find(ID, ProjectName, null, null) ?? "";
        }

        public string GetTextCustom(int ID, string ProjectName, RalleRix.DataLocationEnum DataLocation, LormeVio.ICulture Culture, ref object[] Variables)
        {
            return Find(ID, ProjectName, Culture, Variables) ?? "";
        }

        /// <summary>
        /// Makes the installed culture of the key (LCID, or LCID and add-on id) the display culture
        /// and tells the handlers, unless one of them cancels. An unknown key leaves the display
        /// culture as it is.
        /// </summary>
        public void SetDisplayCulture(string Key, bool ReloadConfig = true, bool ResetResourcesProperties = true)
        {
            var culture = (CCultureClass)GetInstalledLanguages()[Key ?? ""];
            if (culture == null || culture.LCIDHex + culture.AddonId == _display.LCIDHex + _display.AddonId)
                return;
            if (!_events.RaiseBeforeLanguageChanged())
                return;
            _display = culture;
            if (culture != _default)
                WriteResources();
            _events.RaiseAfterLanguageChanged();
        }

        /// <summary>Makes the culture of the key, one of Cultures (installed or system), the culture of multilingual values; an unknown key changes nothing.</summary>
        public void SetXMLCulture(string CultureKey)
        {
            var culture = (CCultureClass)Cultures[CultureKey ?? ""];
            if (culture != null)
                _xml = culture;
        }

        /// <summary>
        /// The text of the culture in a multilingual value such as
        /// &lt;Langs&gt;&lt;Lang LCID="0409" Value="text"/&gt;…&lt;/Langs&gt;, else of the default
        /// culture, else the first; a plain value is its own text.
        /// </summary>
        public string GetLangFromXML(string Contents, LormeVio.ICulture Culture = null)
        {
            if (string.IsNullOrEmpty(Contents) || !Contents.TrimStart().StartsWith("<"))
                return Contents ?? "";
            var document = new XmlDocument();
            try
            {
                document.LoadXml(Contents);
            }
            catch (XmlException)
            {
                return Contents;
            }
            string key = ((CCultureClass)(Culture ?? _display)).Key;
            var node = (XmlElement)(document.DocumentElement.SelectSingleNode("Lang[@LCID='" + key + "']") ?? document.DocumentElement.SelectSingleNode("Lang[@LCID='" + _default.Key + "']") ?? document.DocumentElement.SelectSingleNode("Lang"));
            return node == null ? "" : node.GetAttribute("Value");
        }

        /// <summary>
        /// The multilingual value with the text of the culture (the display culture when none is
        /// given) set: &lt;Langs&gt;&lt;Lang LCID="0409" Value="text"/&gt;&lt;/Langs&gt;; a plain value
        /// is replaced.
        /// </summary>
        public string SetLang2XML(string Contents, string Value, string CultureKey = "")
        {
            var document = new XmlDocument();
            try
            {
                document.LoadXml(Contents ?? "");
            }
            catch (XmlException)
            {
                document.LoadXml("<Langs/>");
            }
            string key = string.IsNullOrEmpty(CultureKey) ? ((CCultureClass)_display).Key : CultureKey;
            var node = (XmlElement)document.DocumentElement.SelectSingleNode("Lang[@LCID='" + key + "']");
            if (node == null)
            {
                node = document.CreateElement("Lang");
                node.SetAttribute("LCID", key);
                document.DocumentElement.AppendChild(node);
            }
            node.SetAttribute("Value", Value ?? "");
            return document.DocumentElement.OuterXml;
        }

        /// <summary>
        /// The multilingual value of the text of the id in the project, with the text of each
        /// culture whose language file has it: &lt;Langs&gt;&lt;Lang LCID="0409" Value="text"/&gt;…&lt;/Langs&gt;.
        /// The stand-in's texts all come from one location, whatever DataLocation names.
        /// </summary>
        public string BuildLangsXML(int ID, string ProjectName, RalleRix.DataLocationEnum DataLocation)
        {
            string contents = "<Langs/>";
            foreach (KeyValuePair<string, Dictionary<string, string>> culture in _texts)
            {
                string text;
                if (_cultures.ContainsKey(culture.Key) && culture.Value.TryGetValue(ProjectName + "|" + ID, out text))
                    contents = SetLang2XML(contents, text, culture.Key);
            }
            return contents;
        }

        #region Declared by the interfaces, not called: they throw
        global::System.String global::RalleRix._CLanguages.GetDLRContents(global::System.String Key) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.RaiseResyncResourceManager() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.ResetResourcesProperties() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.AddEventsHandler(global::RalleRix.ILanguageEvents Handler) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.RemoveEventsHandler(global::RalleRix.ILanguageEvents Handler) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.DisplayLangTagEditor(global::System.String LangTagXML, global::VBA.Collection Categories) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CXMLLanguageHelper global::RalleRix._CLanguages.XmlHelper() { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.GetLangFromXMLEx(global::System.String Contents, global::LormeVio.ICulture Culture, global::System.Boolean UseFallbackLanguages) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.GetLangFromXMLOrParent(global::System.String Contents, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.GetLangFromLangs(global::RalleRix.CLangs Langs, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.SetSystemLang2XML(global::System.String English, global::System.String French) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.TranslateForm(ref global::System.Object Form, global::System.String ProjectName, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.TranslateControls(ref global::System.Object Controls, global::System.String ProjectName) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.TranslateHTMLDocument(global::mshtml.IHTMLDocument Document, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.TranslateText(global::System.String Text, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CLanguages.GetLanguageIDFromLCID(global::RalleRix.LocaleIdEnum LocaleID) { throw new global::System.NotImplementedException(); }
        global::LormeVio.ICulture global::RalleRix._CLanguages.GetCultureFromLocaleId(global::RalleRix.LocaleIdEnum LocaleID) { throw new global::System.NotImplementedException(); }
        global::LormeVio.ICulture global::RalleRix._CLanguages.GetCultureFromLanguageID(global::System.Int32 LanguageID) { throw new global::System.NotImplementedException(); }
        global::LormeVio.ICulture global::RalleRix._CLanguages.ConvertToCulture(global::System.Object Key) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CLanguages.GetLanguageIDFromLCIDHex(global::System.String CultureKey) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CLanguages.LanguageID(global::System.String LCIDHex, global::System.Boolean ReturnDefaultCulture) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.LCIDToHex(global::System.Int32 Lcid) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CLanguages.LcidHexToLcid(global::System.String Lcid) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.RefreshDisplayedUI(global::System.Boolean ForceRefresh, global::System.Boolean Silent) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.RefreshDisplayLanguage() { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CLanguages.RetrieveSystemLanguage(global::System.Boolean NeedFullCultureId) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CLanguages.ChangeDisplayLanguage(global::System.String Key) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLanguages.ResetResources() { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CLanguages.GetLangIDFromXML(global::System.String Contents, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
