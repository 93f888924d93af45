// Framework stand-in: the suite's application object (RalleRix.CApplication). It starts the
// framework, reads the working folder's configuration file (Config.xml), and hands out the
// database, settings, security, languages, registry, events and utilities of the process.
using System;
using System.IO;
using System.Xml;
using System.Windows.Forms;

namespace Tordezo.Stubs.Framework
{
    public class CApplicationClass : RalleRix.CApplication
    {
        /// <summary>The configuration file that LoadConfig reads in the working folder.</summary>
        public const string ConfigFileName = "Config.xml";

        readonly CPropertiesClass _config = new CPropertiesClass();
        readonly CAppEventsClass _events = new CAppEventsClass();
        readonly CRegistryClass _registry = new CRegistryClass();
        readonly CLicensingHelperClass _licensingHelper = new CLicensingHelperClass();
        readonly CLicensingClass _licensing = new CLicensingClass();
        readonly CAddonUtilsClass _addonUtils = new CAddonUtilsClass();
        CBusinessObjectUtilsClass _businessObjectUtils;
        readonly CModulesClass _modules = new CModulesClass();
        CCompanyClass _company;
        readonly CLogManagerClass _logManager = new CLogManagerClass();
        RalleRix.IEventHandler _eventHandler;
        readonly CSettingsClass _settings;
        readonly CLanguagesClass _languages;
        readonly CSecurityClass _security;
        readonly CDatabaseClass _database;
        readonly RalleRix.CUtils _utils = new RalleRix.CUtilsClass();
        bool _initialized;
        string _path;
        XmlElement _databaseElement;

        public bool IsFrameworkInitialized { get { return _initialized; } }

        readonly CPropertiesClass _properties = new CPropertiesClass();
        readonly CInterProcessEventsClass _interProcessEvents = new CInterProcessEventsClass();

        /// <summary>Properties the programs set on the running framework.</summary>
        public LormeVio.CProperties Properties { get { return _properties; } }
        public RalleRix.CInterProcessEvents InterProcessEvents { get { return _interProcessEvents; } }
        public string FrameworkVersion { get { return typeof(CApplicationClass).Assembly.GetName().Version.ToString(); } }
        public string FrameworkMinVersion { get { return FrameworkVersion; } }

        /// <summary>
        /// The framework's own files (Settings.xml, Languages\) sit beside this assembly (where it
        /// was loaded from, also when it runs from a shadow copy).
        /// </summary>
        public string FrameworkPath
        {
            get { return System.IO.Path.GetDirectoryName(new Uri(typeof(CApplicationClass).Assembly.CodeBase).LocalPath); }
        }

        /// <summary>
        /// The framework's objects exist from the start, with no database open; the settings
        /// defaults and the language files are read here.
        /// </summary>
        public CApplicationClass()
        {
            _settings = new CSettingsClass(System.IO.Path.Combine(FrameworkPath, "Settings.xml"));
            _languages = new CLanguagesClass(System.IO.Path.Combine(FrameworkPath, "Languages"), _events);
            _security = new CSecurityClass(this);
            _database = new CDatabaseClass(this);
        }

        public bool InitFramework()
        {
            _initialized = true;
            return true;
        }

        /// <summary>
        /// Reads AppPath\Config.xml: its Property elements become Config, its Database element
        /// the database that OpenLastDatabase and SelectDatabase open. False when the file is
        /// missing or not XML.
        /// </summary>
        public bool LoadConfig(string AppPath)
        {
            string file = System.IO.Path.Combine(AppPath ?? "", ConfigFileName);
            if (!File.Exists(file))
                return false;
            var document = new XmlDocument();
            try
            {
                document.Load(file);
            }
            catch (XmlException)
            {
                return false;
            }
            _path = AppPath;
            foreach (XmlElement property in document.DocumentElement.SelectNodes("Property"))
                _config.Set(property.GetAttribute("Name"), property.GetAttribute("Value"));
            // The edition's licence to run the Automation Manager: no setting passes it.
            _config.Set("AllowAutomationManager", false);
            _databaseElement = (XmlElement)document.DocumentElement.SelectSingleNode("Database");
            string language = _config.GetText("Language", "");
            if (language.Length > 0)
                _languages.SetDisplayCulture(language, false, false);
            _events.RaiseConfigurationFileLoaded();
            return true;
        }

        internal XmlElement DatabaseElement { get { return _databaseElement; } }

        public string Title { get { return _config.GetText("Title", "Tordezo"); } }
        public string SystemManagerTitle { get { return _config.GetText("SystemManagerTitle", Title); } }
        public string ApplicationName { get { return _config.GetText("ApplicationName", Title); } }
        public string TordezoTitle { get { return Title; } }
        public string Key { get { return _config.GetText("Key", "Tordezo"); } }
        public string Version { get { return _config.GetText("Version", "1.0"); } }
        public string ProductGUID { get { return _config.GetText("ProductGUID", ""); } }
        /// <summary>The working folder; a host application (the accounting program) may set it.</summary>
        public string Path { get { return _path ?? ""; } set { _path = value; } }
        /// <summary>
        /// The file through which a launcher hands the program its startup (command) document:
        /// Startup.xml in the working folder.
        /// </summary>
        public string StartupInfo { get { return Path + "\\Startup.xml"; } }
        public int DebugLevel { get { return Convert.ToInt32(_settings.GetSetting(RalleRix.DalbeDor.dasDebugLevel) ?? 0); } }
        public bool IsDevEnv { get { return false; } }
        public bool IsUnattended { get; set; }
        public int MainFormHwnd { get; set; }
        public RalleRix.EditionEnum Edition { get; set; }

        /// <summary>
        /// The common application data folder of the product (…\Tordezo), with the key and
        /// major version when includeKeyPath is set; the user's own folder unless allUsers. It ends
        /// with a separator, as callers add a file's name to it.
        /// </summary>
        public string DataPath(bool IncludeKeyPath = false, bool AllUsers = true)
        {
            string root = Environment.GetFolderPath(AllUsers ? Environment.SpecialFolder.CommonApplicationData : Environment.SpecialFolder.ApplicationData);
            string path = System.IO.Path.Combine(root, "Tordezo");
            if (IncludeKeyPath)
                path = System.IO.Path.Combine(System.IO.Path.Combine(path, Key), Version.Split('.')[0] + ".0");
            return path + System.IO.Path.DirectorySeparatorChar;
        }

        public LormeVio.CProperties Config { get { return _config; } }
        public RalleRix.CDatabase Database { get { return _database; } }
        public RalleRix.CSettings Settings { get { return _settings; } }
        public RalleRix.CLanguages Languages { get { return _languages; } }
        public DynaRegistry.CRegistry Registry { get { return _registry; } }
        public RalleRix.CAppEvents Events { get { return _events; } }
        public RalleRix.CUtils Utils { get { return _utils; } }
        public RalleRix.CLogManager LogManager { get { return _logManager; } }
        public RalleRix.IEventHandler get_EventHandler() { return _eventHandler; }
        public void set_EventHandler(ref RalleRix.IEventHandler value) { _eventHandler = value; }
        public LormeVio.CSecurity Security { get { return _security; } }
        public RalleRix.CLicensingHelper LicensingHelper { get { return _licensingHelper; } }
        public RennoVel.CLicensing Licensing { get { return _licensing; } }
        public RalleRix.CAddonUtils AddonUtils { get { return _addonUtils; } }
        /// <summary>The modules of the open company: the stand-in company has none of its own.</summary>
        public RalleRix.CModules Modules { get { return _modules; } }
        public RalleRix.CBusinessObjectUtils BusinessObjectUtils { get { return _businessObjectUtils ?? (_businessObjectUtils = new CBusinessObjectUtilsClass(this)); } }
        public RalleRix.CCompany Company { get { return _company ?? (_company = new CCompanyClass(this)); } }

        public string GetText(int ID, string ProjectName = "")
        {
            return _languages.GetText(ID, ProjectName);
        }

        /// <summary>Writes the event to the console, the log of a program without a window.</summary>
        public void LogEvent(string Text, RalleRix.EventTypeEnum EventType = RalleRix.EventTypeEnum.etInformation)
        {
            Console.Error.WriteLine(EventType + ": " + Text);
        }

        public VBA.VbMsgBoxResult ShowMessage(string Prompt, VBA.VbMsgBoxStyle Buttons = VBA.VbMsgBoxStyle.vbInformation, string Title = null, string MessageGUID = "")
        {
            // The VBA button, icon and result numbers are those of Windows Forms.
            return (VBA.VbMsgBoxResult)MessageBox.Show(Prompt, Title ?? this.Title, (MessageBoxButtons)((int)Buttons & 0x7), (MessageBoxIcon)((int)Buttons & 0x70));
        }

        /// <summary>The licences window: the stand-in has no licence to show or accept.</summary>
        public bool ShowLicenses(ref bool ModulesUpdated)
        {
            ModulesUpdated = false;
            return false;
        }

        #region Declared by the interfaces, not called: they throw
        global::RalleRix.IFormFactory global::RalleRix._CApplication.FormFactory { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::System.Boolean global::RalleRix._CApplication.PreLoadConfig(global::System.String AppPath) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CApplication.FinishLoadConfig() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CApplication.ShowWizard(ref global::LormeVio.CProperties Properties, global::System.String WizardPageProgID, global::System.String WizardPageAssembly) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CApplication.ShowFeatureDetails(global::System.String FeatureGUID) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CApplication.ShowExtensionModuleDetails(global::EvmeVio.IAddon Addon) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CApplication.IsCheckForUpdatesNow() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
