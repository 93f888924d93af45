/*
 * Implements a COM-visible language add-on that installs, activates, deactivates, updates and
 * uninstalls a language module, and serializes itself to MSXML. Install, Uninstall, Activate,
 * Deactivate and both update methods work the same way. Each swaps the shared _param for
 * extraction settings with ProcessHeaderOnly off, deserializes _language, does its work, then
 * restores the earlier settings in a finally block. Installing chains a database backup, the
 * extension-module and language-module commits, and the writing of a per-user resource file plus
 * an exported source file; failures after the backup remove this add-on's table rows. The resource
 * file carries guid and addonVer attributes, which updates and removals read back to decide
 * whether the file belongs to this add-on and whether it is outdated.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Xml;

using PelvaTix;
using SysaFen;
using EvmeVio;
using LormeVio;
using Microsoft.Win32;

using Tordezo.Extensibility.Languages.Resources;

using _CLanguage = Tordezo.Extensibility.Languages.Resources.Language;

using MSXML2;
using System.Runtime.InteropServices;
using System.IO;
using static Tordezo.Common.Components.StatusAgent;
using System.Web.Services;
using System.Xml.Schema;

namespace Tordezo.Extensibility.Languages
{
    // ============================================================================
    [Guid("EF2EEF43-8C8C-400D-9D58-6CC51CCA8B5A")]
    [ComVisible(true), ProgId("Tordezo.Extensibility.Languages.Addon.11")]
    public partial class Addon : IAddon, _IAddon, LanguageInterface, LormeVio.IXMLSerializable, LormeVio._IXMLSerializable, LormeVio.ISyncAction, LormeVio._ISyncAction, IProperties, _IProperties
    {
        /// <summary>
        /// Folder under the user resources path that holds each add-on's files;
        /// GetAddonLanguagePath appends it.
        /// </summary>
        private const string DefaultUserResourceFolder = @"resource";
        /// <summary>
        /// Extension of the language resource file, which CreateUserLanguageFile writes and
        /// GetResourcesFileInfo reads.
        /// </summary>
        private const string ResourceFilenameExtension = @".xml";
        /// <summary>
        /// Extension of the exported add-on source file, which sits next to the resource file and
        /// is deleted together with it.
        /// </summary>
        private const string AddonSourceFilenameExtension = @".sxm";

        /// <summary>
        /// Shared by every Addon instance and created on first use by PelvaTixUtils.
        /// </summary>
        private static PelvaTix.CUtils _addonUtils;

        /// <summary>
        /// Set by Activate and Deactivate; DeactivateInstalledAddon only acts on add-ons whose flag
        /// is set.
        /// </summary>
        private bool _isActive;
        private int _priority;
        /// <summary>
        /// The private constructor creates these component objects through AddonUtils; XMLSerialize
        /// writes Identification, Developer and Licensing but not the loader.
        /// </summary>
        private IAddonId _addonId;
        private IAddonDeveloper _addonDeveloper;
        private IAddonLicensing _addonLicensing;
        private IAddonLoader _addonLoader;
        /// <summary>
        /// Set by Install and read by DoInstallAddon when it writes the user language file.
        /// </summary>
        private IAddons _installedAddons;
        /// <summary>
        /// Built by each public constructor from _param; the Language property deserializes it on
        /// every read.
        /// </summary>
        private _CLanguage _language;
        /// <summary>
        /// Cache for GetCulture, looked up by Language.Lcid on first read; Install clears it so
        /// that a new install looks it up again.
        /// </summary>
        private LormeVio.ICulture _culture;
        /// <summary>
        /// Cache for CultureName, filled from Identification.Name on first read and never cleared.
        /// </summary>
        private string _cultureName;
        private AddonKind _kind = AddonKind.akLanguageAddon;
        /// <summary>
        /// Passed to Validate during Install; it can be changed only through the ValidateExisting
        /// property of _IProperties.
        /// </summary>
        private bool _validateExisting = true;

        /// <summary>
        /// Shared by all instances through the SyncUserCultureHelper property, which creates it
        /// lazily.
        /// </summary>
        private static SyncUserCultureHelper _syncUserCultureHelper;

        /// <summary>
        /// Processing settings handed to _CLanguage at construction. SetAddonManagementParameters
        /// overwrites their contents in place rather than replacing the reference, so this stays
        /// the same instance that was passed to the _CLanguage constructor.
        /// </summary>
        private Parameter _param;

        // ============================================================================
        public Addon()
            : this(AddonTypeOfAction.ResourceExtract, 0)
        {
            // A bare instance starts with ResourceExtract settings.
            _language = new _CLanguage(_param);
        }
        // ============================================================================
        public Addon(System.Xml.XmlElement xmlResource, AddonTypeOfAction action)
            : this(action, 0)
        {
            // The private constructor has already run, so an unsupported action throws only after
            // the component objects have been created.
            switch (action)
            {
                case AddonTypeOfAction.DesignCreateSxl:
                case AddonTypeOfAction.DesignOpenAddon:
                    // Design loads start from the supplied XML resource rather than from an empty
                    // language.
                    _language = new _CLanguage(_param, xmlResource);
                    break;
                default:
                    throw new Exception("Cannot use this add-on initialization type of action '" + Enum.GetName(action.GetType(), action) + "' with this constructor.");
            }
        }
        // ============================================================================
        public Addon(LormeVio.ICulture culture)
            : this(AddonTypeOfAction.DesignCreateNewAddon, 0)
        {
            // A new design add-on is seeded from the given culture.
            _language = new _CLanguage(_param, culture);
        }
        // ============================================================================
        public Addon(AddonTypeOfAction action)
            : this(action, 0)
        {
            // Only an empty new add-on or an add-on being opened can start with a blank language;
            // any other action throws.
            switch (action)
            {
                case AddonTypeOfAction.DesignCreateNewEmptyAddon:
                case AddonTypeOfAction.DesignOpenAddon:
                    _language = new _CLanguage(_param);
                    break;
                default:
                    throw new Exception("Cannot use this add-on initialization type of action '" + Enum.GetName(action.GetType(), action) + "' with this constructor.");
            }
        }
        // ============================================================================
        private Addon(AddonTypeOfAction action, object dummy)
        {
            // All public constructors chain here first, so the component objects exist before
            // _language is built. The extra argument gives this constructor a signature distinct
            // from the public Addon(AddonTypeOfAction).
            _addonId = (IAddonId)Tordezo.Foundation.Instances.Application.AppObject.AddonUtils.CreateObject("PelvaTix.CAddonId");
            _addonDeveloper = (IAddonDeveloper)Tordezo.Foundation.Instances.Application.AppObject.AddonUtils.CreateObject("PelvaTix.CAddonDeveloper");
            _addonLicensing = (IAddonLicensing)Tordezo.Foundation.Instances.Application.AppObject.AddonUtils.CreateObject("PelvaTix.CAddonLicensing");
            _addonLoader = (IAddonLoader)Tordezo.Foundation.Instances.Application.AppObject.AddonUtils.CreateObject("PelvaTix.CAddonLoader");

            // Licensing and loader hold a reference back to this instance.
            _addonLicensing.Addon = this;
            _addonLoader.Addon = this;
            // For an action that has no case in SetAddonParameter, _param ends up null.
            _param = SetAddonParameter(action);
        }

        #region Implement "LanguageInterface"
        // ============================================================================
        public Tordezo.Extensibility.Languages.Resources.ILanguage Language
        {
            get
            {
                // Every read calls Deserialize, so callers such as IsDisplayedCulture, GetCulture
                // and CreateUserLanguageFile trigger it repeatedly under whatever _param is in
                // force at that moment.
                _language.Deserialize();
                return _language;
            }
        }
        // ============================================================================
        public LormeVio.ICulture GetCulture
        {
            // ============================================================================
            get
            {
                // Looked up once by the language's Lcid in the application's culture collection;
                // Install clears the cache before validating.
                if (_culture == null)
                    _culture = (LormeVio.ICulture)Tordezo.Foundation.Instances.Application.Languages.Cultures[Language.Lcid];

                return _culture;
            }
        }

        // ============================================================================
        internal string CultureName
        {
            get
            {
                // Cached on first read, so later changes to Identification.Name are not picked up.
                if (_cultureName == null)
                    _cultureName = Identification.Name;

                return _cultureName;
            }
        }
        #endregion

        // ============================================================================
        internal static Parameter SetAddonParameter(AddonTypeOfAction action)
        {
            // Maps each action to a Parameter. The two create-new design actions differ only in
            // the fifth argument, and DesignOpenAddon differs from DesignCreateSxl only in the
            // processing type. ResourceExtract differs from DesignCreateSxl in the second, seventh
            // and eighth arguments. Every case passes the framework-initialized flag last, and any
            // other action returns null.
            switch (action)
            {
                case AddonTypeOfAction.DesignCreateNewEmptyAddon:
                    return new Parameter(false,
                                         false,
                                         true,
                                         false,
                                         true,
                                         ProcessingType.Design,
                                         true,
                                         true,
                                         Tordezo.Foundation.Instances.Application.AppObject.IsFrameworkInitialized);

                case AddonTypeOfAction.DesignCreateNewAddon:
                    return new Parameter(false,
                                         false,
                                         true,
                                         false,
                                         false,
                                         ProcessingType.Design,
                                         true,
                                         true,
                                         Tordezo.Foundation.Instances.Application.AppObject.IsFrameworkInitialized);

                case AddonTypeOfAction.DesignOpenAddon:
                    return new Parameter(false,
                                         false,
                                         false,
                                         true,
                                         false,
                                         ProcessingType.Design,
                                         true,
                                         true,
                                         Tordezo.Foundation.Instances.Application.AppObject.IsFrameworkInitialized);

                case AddonTypeOfAction.DesignCreateSxl:
                    return new Parameter(false,
                                         false,
                                         false,
                                         true,
                                         false,
                                         ProcessingType.ExtractResource,
                                         true,
                                         true,
                                         Tordezo.Foundation.Instances.Application.AppObject.IsFrameworkInitialized);

                case AddonTypeOfAction.ResourceExtract:
                    return new Parameter(false,
                                         true,
                                         false,
                                         true,
                                         false,
                                         ProcessingType.ExtractResource,
                                         false,
                                         false,
                                         Tordezo.Foundation.Instances.Application.AppObject.IsFrameworkInitialized);
                default:
                    return null;
            }
        }
        // ============================================================================
        private Parameter SetAddonManagementParameters()
        {
            // Management runs use the ResourceExtract settings with ProcessHeaderOnly turned off.
            Parameter preParam = SetAddonParameter(AddonTypeOfAction.ResourceExtract);

            preParam.ProcessHeaderOnly = false;

            // Returns the settings that were in force; callers hand them back in a finally block
            // to restore them.
            return SetAddonManagementParameters(preParam);
        }
        // ============================================================================
        private Parameter SetAddonManagementParameters(Parameter param)
        {
            // The current settings are copied out before being overwritten, because Assign changes
            // _param in place.
            Parameter preParam = new Parameter();

            preParam.Assign(_param);
            _param.Assign(param);

            return preParam;
        }
        // ============================================================================
        private bool IsDisplayedCulture
        {
            get
            {
                // Compares Lcid followed by the add-on ID, ignoring case, with the
                // display-language identifier. For Lcid "1031" and ID "abc" the compared key is
                // "1031abc". The same concatenation is removed from SyncUserCultureHelper and sent
                // with the SXL-updated event.
                return (string.Compare(Language.Lcid + Identification.ID,
                                Tordezo.Foundation.Instances.Application.Languages.GetDisplayLanguageIdent(true), true) == 0);
            }
        }
        // ============================================================================
        private void AddonManagementFinalization(bool resetSysLcid)
        {
            // Acts only when this add-on's culture is the one displayed and resetSysLcid is true:
            // the system language setting falls back to the default culture key and a language
            // change is raised. Install, Activate and the update methods pass false, so for them
            // nothing happens; Uninstall and Deactivate pass true.
            if (IsDisplayedCulture)
                if (resetSysLcid)
                {
                    Tordezo.Foundation.Instances.Application.Settings.LetSetting(RalleRix.DalbeDor.dasSystemLanguage, Tordezo.Foundation.Instances.Application.Languages.DefaultCulture.Key);
                    Tordezo.Foundation.Instances.Application.Events.RaiseDelegateLanguageChange();
                }
        }
        // ============================================================================
        private bool DoInstallAddon(ref LormeVio.IProgress Progress)
        {
            // Runs the stages in order: backup, extension-module commit, language-module commit,
            // then the user language file. Every failure after the backup silently deletes this
            // add-on's rows from the tables involved so far.
            PelvaTix.CUtils utils = new PelvaTix.CUtilsClass();
            SysaFen.CConnection connection = null;

            if (Progress != null)
                Progress.Value = 0;

            // Each else pairs with the nearest if. The first else handles a failed language-module
            // commit and clears both tables, and the second handles a failed extension-module
            // commit. A declined or failed backup skips all clean-up and simply ends with false.
            if (BackupDatabase())
                if (utils.CommitExtensionModule(this, ref connection))
                    if (CommitLanguageModule(this))
                    {
                        // On success the progress goes 0 then 25 and stops there with a final
                        // status text; failure paths step through 25, 50 or 75 and end at 100.
                        if (Progress != null)
                        {
                            Progress.Status = Lang.GetText(765);
                            Progress.Value = 25;
                        }

                        if (CreateUserLanguageFile(this, _param, _installedAddons))
                        {
                            AddonManagementFinalization(false);

                            if (Progress != null)
                                Progress.Status = Lang.GetText(766);

                            return true;
                        }
                        else
                        {
                            // The file step failed, so files and the culture entry are removed
                            // before the table rows; RemoveLanguagesFileAndCulture deletes only
                            // files whose recorded guid matches this add-on.
                            RemoveLanguagesFileAndCulture(this);

                            if (Progress != null)
                            {
                                Progress.Status = Lang.GetText(767);
                                Progress.Value = 50;
                            }

                            DeleteLanguageFromDynaLanguagesTable(this, true);

                            if (Progress != null)
                                Progress.Value = 75;

                            DeleteLanguageFromDynaExtensionModulesTable(this, true);
                        }
                    }
                    else
                    {
                        if (Progress != null)
                        {
                            Progress.Status = Lang.GetText(767);
                            Progress.Value = 25;
                        }

                        DeleteLanguageFromDynaLanguagesTable(this, true);

                        if (Progress != null)
                            Progress.Value = 50;

                        DeleteLanguageFromDynaExtensionModulesTable(this, true);
                    }
                else
                    DeleteLanguageFromDynaExtensionModulesTable(this, true);

            if (Progress != null)
                Progress.Value = 100;

            return false;
        }
        // ============================================================================
        private bool BackupDatabase()
        {
            // The IgnoreBackupOnCommit application property, which defaults to false here, skips
            // the prompt entirely.
            if ((bool)Tordezo.Foundation.Instances.Application.AppObject.Properties.GetProperty("IgnoreBackupOnCommit", false))
                return true;

            // Only when the ask-backup setting is on does the user choose. Yes runs the backup and
            // its result decides, No continues without a backup, and Cancel or any other answer
            // aborts the install.
            if (Convert.ToBoolean(Tordezo.Core.Application.GetInstance().Settings.GetSetting(RalleRix.DalbeDor.dasAskBackupOnCommit)))
                switch (Tordezo.Foundation.Instances.Application.ShowMessage(Tordezo.Core.Resources.GetInstance().GetText(97, "DesignerLib"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                {
                    case DialogResult.Yes:
                        return Tordezo.Core.Application.GetInstance().Database.DatabaseObject.BackupDatabase("");
                    case DialogResult.No:
                        return true;
                    case DialogResult.Cancel:
                        return false;
                    default:
                        return false;
                }

            // With the setting off, installation goes ahead without a backup.
            return true;
        }

        #region Implement "IAddon"
        // ============================================================================
        public EvmeVio.AddonKind Kind
        {
            // ============================================================================
            get { return _kind; }
            set { _kind = value; }
        }
        // ============================================================================
        public bool IsActive
        {
            // ============================================================================
            get { return _isActive; }
            set { _isActive = value; }
        }
        // ============================================================================
        public int Priority
        {
            // ============================================================================
            get { return _priority; }
            set { _priority = value; }
        }
        // ============================================================================
        public IAddonId Identification
        {
            // ============================================================================
            get 
            { 
                return _addonId; 
            }
        }
        // ============================================================================
        public IAddonDeveloper Developer
        {
            // ============================================================================
            get 
            { 
                return _addonDeveloper; 
            }
        }
        // ============================================================================
        public IAddonLicensing Licensing
        {
            // ============================================================================
            get 
            { 
                return _addonLicensing; 
            }
        }
        // ============================================================================
        public IAddonLoader Loader
        {
            // ============================================================================
            get 
            { 
                return _addonLoader; 
            }
        }
        // ============================================================================
        public bool Install(IAddons InstalledAddons)
        {
            // The shorter overloads delegate with null for the missing arguments; a null
            // InstalledAddons is passed through to Validate.
            return Install(InstalledAddons, null);
        }
        // ============================================================================
        public bool Install()
        {
            return Install(null, null);
        }
        // ============================================================================
        public bool Install(IAddons InstalledAddons, LormeVio.IProgress Progress)
        {
            // Without a database connection nothing is changed and the result is false.
            if (Tordezo.Foundation.Instances.Application.Database.Connection != null)
            {
                // The settings are swapped before the try block, and the finally block restores
                // them on every exit, including a failed validation or an exception.
                Parameter parameter = SetAddonManagementParameters();

                try
                {
                    _language.Deserialize();

                    PelvaTix.CUtils utils = new PelvaTix.CUtilsClass();

                    _culture = null;
                    // Kept for DoInstallAddon, which may run later through the progress object.
                    _installedAddons = InstalledAddons;

                    if (utils.Validate(InstalledAddons, this, _validateExisting))
                    {
                        // Without a progress object the install runs directly, with a null
                        // progress.
                        if (Progress == null)
                            return DoInstallAddon(ref Progress);

                        Progress.Caption = Lang.GetText(764);

                        LormeVio.ISyncAction syncAction = this;

                        // With a progress object, this instance is handed over as an ISyncAction;
                        // its Execute runs the same DoInstallAddon, and the result of Display is
                        // returned.
                        return Progress.Display(ref syncAction, true);
                    }
                }
                finally
                {
                    SetAddonManagementParameters(parameter);
                }
            }

            return false;
        }
        // ============================================================================
        public bool Uninstall()
        {
            return Uninstall(null);
        }
        // ============================================================================
        public bool Uninstall(bool Silent, LormeVio.IProgress Progress)
        {
            // Delegates to the single-argument overload with a null progress.
            return Uninstall(null);
        }
        // ============================================================================
        public bool Uninstall(LormeVio.IProgress Progress)
        {
            Parameter parameter = SetAddonManagementParameters();

            try
            {
                _language.Deserialize();

                // Continues only when exactly one DynaLanguages row was deleted. Zero rows (with
                // an error shown) or several rows make the result false, and the other table and
                // the files are left untouched.
                if (DeleteLanguageFromDynaLanguagesTable(this, false) == 1)
                {
                    DeleteLanguageFromDynaExtensionModulesTable(this, false);

                    // The result stays true even when the files could not be removed; the system
                    // language is reset only when they were removed.
                    if (RemoveLanguagesFileAndCulture(this))
                        AddonManagementFinalization(true);

                    return true;
                }

                return false;
            }
            finally
            {
                SetAddonManagementParameters(parameter);
            }
        }
        // ============================================================================
        public bool Activate(bool AllUsers)
        {
            return Activate(AllUsers, null);
        }
        // ============================================================================
        public bool Activate(bool AllUsers, IAddons InstalledAddons)
        {
            Parameter parameter = SetAddonManagementParameters();

            try
            {
                _language.Deserialize();

                // The flag is set before the file is written, and the method returns true whatever
                // CreateUserLanguageFile reports.
                _isActive = true;

                if (CreateUserLanguageFile(this, _param, InstalledAddons))
                    AddonManagementFinalization(false);

                // With AllUsers, priority and activation are also persisted through CUtils;
                // otherwise only this user's files change.
                if (AllUsers)
                {
                    PelvaTix.CUtils utils = new PelvaTix.CUtilsClass();
                    utils.SetExtensionPriorityAndActivation(this);
                }

                return true;
            }
            finally
            {
                SetAddonManagementParameters(parameter);
            }
        }
        // ============================================================================
        public bool Deactivate(bool AllUsers)
        {
            Parameter parameter = SetAddonManagementParameters();

            try
            {
                _language.Deserialize();

                // Mirrors Activate: the files and culture entry are removed for this user, and the
                // system language is reset if this culture was displayed.
                _isActive = false;

                if (RemoveLanguagesFileAndCulture(this))
                    AddonManagementFinalization(true);

                if (AllUsers)
                {
                    PelvaTix.CUtils utils = new PelvaTix.CUtilsClass();
                    utils.SetExtensionPriorityAndActivation(this);
                }

                return true;
            }
            finally
            {
                SetAddonManagementParameters(parameter);
            }
        }

        // ============================================================================
        public bool UpdateDatabase()
        {
            Parameter parameter = SetAddonManagementParameters();

            try
            {
                _language.Deserialize();

                System.Version version = null;
                string id = null;
                bool wasRecordUpdated = false;

                if (GetResourcesFileInfo(this, ref version, ref id))
                {
                    // The file is rewritten only if it belongs to this add-on (case-sensitive guid
                    // match) or if no readable file with a guid exists.
                    wasRecordUpdated = (String.Compare(Identification.ID, id) == 0);
                }
                else
                {
                    wasRecordUpdated = true;
                }

                if (wasRecordUpdated && CreateUserLanguageFile(this, _param, null))
                {
                    AddonManagementFinalization(false);

                    // Other processes are notified with the Lcid-plus-ID key, and only after a
                    // successful rewrite.
                    Tordezo.Foundation.Instances.Application.AppObject.InterProcessEvents.RaiseSXLUpdatedEvent(Language.Lcid + Identification.ID);

                    return true;
                }

                return false;
            }
            finally
            {
                SetAddonManagementParameters(parameter);
            }
        }

        // ============================================================================
        public bool UpdateToCurrentVersion()
        {
            Parameter parameter = SetAddonManagementParameters();

            try
            {
                _language.Deserialize();

                System.Version version = null;
                string id = null;
                bool wasRecordUpdated = false;

                if (GetResourcesFileInfo(this, ref version, ref id))
                {
                    wasRecordUpdated = (String.Compare(Identification.ID, id) == 0);
                    // Also requires the file's addonVer to be lower. A file at 1.2 against
                    // Identification.Version 1.3 gives -1 and is rewritten, while 1.3 against 1.3
                    // gives 0 and leaves it alone. A malformed Identification.Version throws out
                    // of the method once the finally block has restored the settings.
                    wasRecordUpdated = wasRecordUpdated 
                        && version.CompareTo(new System.Version(Identification.Version)) == -1;
                }
                else
                {
                    wasRecordUpdated = true;
                }

                if (wasRecordUpdated && CreateUserLanguageFile(this, _param, null))
                {
                    // Unlike UpdateDatabase, no SXL-updated event is raised here.
                    AddonManagementFinalization(false);

                    return true;
                }

                return false;
            }
            finally
            {
                SetAddonManagementParameters(parameter);
            }
        }
        #endregion

        #region Implement "ISyncAction"
        // ============================================================================
        public bool Execute(ref LormeVio.IProgress Progress)
        {
            // Does not swap _param itself, so it runs under the settings in force when it is
            // called; Install swaps them before calling Display.
            return DoInstallAddon(ref Progress);
        }
        #endregion

        #region Implement "XmlSerializable"
        // ============================================================================
        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            MSXML2.IXMLDOMElement Details = null;
            LormeVio.IXMLSerializable serializable = null;
            
            // Kind is written as a plain decimal integer, and the ProgId matches the class's
            // ProgId attribute.
            Element.setAttribute("Kind", ((int)_kind).ToString("D"));
            Element.setAttribute("ProgId","Tordezo.Extensibility.Languages.Addon.11");

            Details = Element.ownerDocument.createElement("Details");

            // Each component writes into a fresh element named after it; XMLDeserialize dispatches
            // on these same names.
            serializable = (LormeVio.IXMLSerializable)_addonId;
            MSXML2.IXMLDOMElement tempElement = Element.ownerDocument.createElement("Identification");
            Details.appendChild(serializable.XMLSerialize(ref tempElement));

            serializable = (LormeVio.IXMLSerializable)_addonDeveloper;
            tempElement = Element.ownerDocument.createElement("Developer");
            Details.appendChild(serializable.XMLSerialize(ref tempElement));

            serializable = (LormeVio.IXMLSerializable)_addonLicensing;
            tempElement = Element.ownerDocument.createElement("Licensing");
            Details.appendChild(serializable.XMLSerialize(ref tempElement));

            // If only the header has been read, or nothing yet, the full content is loaded first
            // so the language element is complete. The flag stays off afterwards.
            if (_param.ProcessHeaderOnly) {
                _param.ProcessHeaderOnly = false;
                _language.Deserialize();
            }
            // The language model serializes into System.Xml, so its element is built in a
            // throwaway document and then converted into the MSXML owner document.
            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();

            MSXML2.IXMLDOMElement deNode = ConvertSysXmlToMSXml(Element.ownerDocument, _language.Serialize(doc.CreateElement("language")));
            // These are the same guid and addonVer attributes that CreateUserLanguageFile puts in
            // the resource file.
            deNode.setAttribute("guid", _addonId.ID);
            deNode.setAttribute("addonVer", _addonId.Version);

            Details.appendChild(deNode);

            doc = null;
            Element.appendChild(Details);
            
            return Element;
        }
        // ============================================================================
        private MSXML2.IXMLDOMElement ConvertSysXmlToMSXml(MSXML2.IXMLDOMDocument document, System.Xml.XmlElement source) {
            // loadXML replaces the whole content of the target document, so its current root is
            // saved first and put back afterwards.
            MSXML2.IXMLDOMElement documentElement = document.documentElement;
            MSXML2.IXMLDOMElement res = null;
            // If parsing fails, null is returned; the saved root is still restored below.
            if (document.loadXML(source.OuterXml))
            {
                // The parsed root is detached, so it belongs to the document without being its
                // root and can be appended elsewhere.
                res = document.documentElement;
                document.removeChild(res);
            }

            // A document that had no root is left without one.
            if(documentElement!=null)
             document.documentElement = documentElement;

            return res;
        }
        // ============================================================================
        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element)
        {
            LormeVio.IXMLSerializable serializable = null;

            // Only the first Details child is read, because the break stops the search. Names are
            // matched ignoring case, and unknown children are skipped.
            foreach (MSXML2.IXMLDOMElement Details in Element.childNodes)
            {
                if (String.Compare(Details.nodeName, "Details", true) == 0)
                {
                    foreach (MSXML2.IXMLDOMElement node in Details.childNodes)
                    {
                        MSXML2.IXMLDOMElement element = node;

                        if (0 == String.Compare(node.nodeName, "Identification", true))
                        {
                            serializable = (LormeVio.IXMLSerializable)_addonId;
                            serializable.XMLDeserialize(ref element);
                        }
                        else if (0 == String.Compare(node.nodeName, "Developer", true))
                        {
                            serializable = (LormeVio.IXMLSerializable)_addonDeveloper;
                            serializable.XMLDeserialize(ref element);
                        }
                        else if (0 == String.Compare(node.nodeName, "Licensing", true))
                        {
                            serializable = (LormeVio.IXMLSerializable)_addonLicensing;
                            serializable.XMLDeserialize(ref element);
                        } else if (0 == String.Compare(node.nodeName, "language", true)) {
                            // The MSXML language node is reparsed from its XML text into
                            // System.Xml, the form that _CLanguage accepts.
                            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
                            doc.LoadXml(node.xml);
                            _language.SetXmlStructure(doc.DocumentElement);
                        }
                    }

                    break;
                }
            }
        }
        #endregion

        // ============================================================================
        private static SyncUserCultureHelper SyncUserCultureHelper
        {
            // ============================================================================
            get
            {
                // Created once and shared by all instances; RemoveLanguagesFileAndCulture uses it,
                // while CreateUserLanguageFile builds its own helper.
                if (_syncUserCultureHelper == null)
                {
                    _syncUserCultureHelper = new SyncUserCultureHelper();
                }
                return _syncUserCultureHelper;
            }
        }

        #region Various support methods
        // ============================================================================
        internal static void DeactivateInstalledAddon(string lcid, Addon currentAddon, IAddons InstalledAddons)
        {
            // Deactivates, for all users, every other active language add-on of this class whose
            // Lcid matches ignoring case. The current add-on is recognised by an equal EncryptedId
            // and left alone, and a null list does nothing.
            if (InstalledAddons != null)
                foreach (IAddon addon in InstalledAddons)
                    if ((addon.Kind == AddonKind.akLanguageAddon) && (addon is Addon))
                    {
                        Addon installedAddon = (Addon)addon;

                        if ((installedAddon.IsActive) &&
                            (String.Compare(installedAddon.Language.Lcid, lcid, true) == 0) &&
                            (String.Compare(currentAddon.Identification.EncryptedId, addon.Identification.EncryptedId) != 0))
                            addon.Deactivate(true);
                    }
        }
        // ============================================================================
        internal static bool GetResourcesFileInfo(Addon addon, ref System.Version version, ref string id)
        {
            // Reads only the root element of the add-on's .xml file in the resource folder. The
            // root must be named language in any case and carry a non-empty addonVer, which is
            // parsed into version, plus a guid.
            string path = GetResourceFilename(addon);

            if (File.Exists(path))
            {
                XmlTextReader reader = null;

                try
                {
                    reader = new XmlTextReader(path);
                    // With no resolver, external references in the file are not fetched.
                    reader.XmlResolver = null;

                    reader.MoveToContent();

                    if (String.Compare(reader.Name, "language", true) == 0)
                    {
                        string attrValue = reader.GetAttribute("addonVer");

                        if (!String.IsNullOrEmpty(attrValue))
                        {
                            version = new System.Version(attrValue);
                            id = reader.GetAttribute("guid");

                            // version may already be set when this returns false because the guid
                            // is missing.
                            return (id != null);
                        }
                    }
                }
                catch (Exception)
                {
                    // Unreadable XML or an unparseable addonVer counts as no usable file.
                    return false;
                }
                finally
                {
                    reader.Close();
                }
            }
            else
                return false;

            return false;
        }
        // ============================================================================
        internal static string GetAddonLanguagePath()
        {
            // Gives the resource subfolder of the user resources path; GetResourceFilename and
            // GetAddonSourceFilename build on it.
            return Path.Combine(Tordezo.Foundation.Instances.Application.Languages.GetUserResourcesPath(), DefaultUserResourceFolder);
        }
        // ============================================================================
        internal static string GetResourceFilename(Addon addon)
        {
            // An add-on with ID X maps to X.xml in that folder; the source file uses the same stem
            // with .sxm.
            return Path.Combine(GetAddonLanguagePath(), addon.Identification.ID + ResourceFilenameExtension);
        }
        // ============================================================================
        internal static string GetAddonSourceFilename(Addon addon)
        {
            return Path.Combine(GetAddonLanguagePath(), addon.Identification.ID + AddonSourceFilenameExtension);
        }
        // ============================================================================
        internal static int DeleteLanguageFromDynaExtensionModulesTable(Addon addon, bool silent)
        {
            int recordsAffected = 0;
            int errorCode = 0;

            // Single quotes in the ID are doubled so that it stays within the SQL string literal.
            Tordezo.Foundation.Instances.Application.AppObject.Database.Connection.Execute("DELETE FROM DynaExtensionModules WHERE ID = '" + ((IAddonId)addon.Identification).ID.Replace("'", "''") + "'", ref recordsAffected, ref errorCode, 0, null, false);

            // Zero deleted rows shows an error only when not silent; the count is returned either
            // way.
            if (!silent && (recordsAffected == 0))
                Lang.ShowErrorMessage(Lang.GetText(635));

            return recordsAffected;
        }
        // ============================================================================
        internal static int DeleteLanguageFromDynaLanguagesTable(Addon addon, bool silent)
        {
            int recordsAffected = 0;
            int errorCode = 0;

            Tordezo.Foundation.Instances.Application.AppObject.Database.Connection.Execute("DELETE FROM DynaLanguages WHERE GUID = '" + ((IAddonId)addon.Identification).ID.Replace("'", "''") + "'", ref recordsAffected, ref errorCode, 0, null, false);

            // Uninstall proceeds only when this returns 1.
            if (!silent && (recordsAffected == 0))
                Lang.ShowErrorMessage(Lang.GetText(633));

            return recordsAffected;
        }
        // ============================================================================
        internal static bool RemoveLanguagesFileAndCulture(Addon addon)
        {
            System.Version version = null;
            string id = null;

            // Files are removed only when the resource file is readable and its guid equals this
            // add-on's ID exactly; otherwise nothing is deleted and the result is false.
            if (GetResourcesFileInfo(addon, ref version, ref id))
            {
                if (String.Compare(((IAddonId)addon.Identification).ID, id) == 0)
                {
                    string path = GetAddonSourceFilename(addon);

                    if (File.Exists(path))
                        File.Delete(path);

                    path = GetResourceFilename(addon);

                    if (File.Exists(path))
                        File.Delete(path);

                    // The culture entry keyed by Lcid followed by ID is removed from the shared
                    // helper and saved straight away.
                    SyncUserCultureHelper.Remove(addon.Language.Lcid + addon.Identification.ID);
                    SyncUserCultureHelper.Save();

                    return true;
                }
            }

            return false;
        }
        // ============================================================================
        internal static bool CreateUserLanguageFile(Addon addon, Parameter param, IAddons InstalledAddons)
        {
            try
            {
                // Each read of Language calls Deserialize again under the settings passed in by
                // the caller.
                _CLanguage language = (_CLanguage)addon.Language;
                LormeVio.ICulture dc = Tordezo.Foundation.Instances.Application.Languages.DisplayCulture;

                string lcid = addon.Language.Lcid + addon.Identification.ID;

                // If only the header was processed, the full content is loaded and the flag stays
                // off, so the written file holds the complete language.
                if (param.ProcessHeaderOnly && param.HeaderProcessed) {
                    param.ProcessHeaderOnly = false;
                    addon.Language.Deserialize();
                }

                System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
                System.Xml.XmlElement languageElement = language.Serialize(doc.CreateElement("language"));

                // GetResourcesFileInfo later reads these attributes to match the file to this
                // add-on and compare versions.
                languageElement.SetAttribute("guid", addon.Identification.ID);
                languageElement.SetAttribute("addonVer", addon.Identification.Version);

                doc.AppendChild(languageElement);

                string path = GetAddonLanguagePath();

                // The resource folder is created on first use, and an existing file is deleted
                // before saving.
                if (!Directory.Exists(path))
                    Directory.CreateDirectory(path);

                path = GetResourceFilename(addon);

                if (File.Exists(path))
                    File.Delete(path);

                doc.Save(path);

                // The add-on is also exported as the .sxm source file beside the resource file,
                // through the shared CUtils.
                PelvaTixUtils.ExportAddon(addon, GetAddonSourceFilename(addon));

                SyncUserCultureHelper syncHelper = new SyncUserCultureHelper();

                // For example, RequiresLicense true and DevCode D1 give "1@D1".
                string extensionInfo = Convert.ToInt32(addon.Licensing.RequiresLicense) + "@" + addon.Developer.DevCode;

                // CultureName fills both of the first two values, followed by the culture's
                // details, the add-on ID and version, extensionInfo and the OEM code page.
                syncHelper.Add(addon.CultureName,
                                addon.CultureName,
                                addon.GetCulture.Name,
                                addon.GetCulture.Lcid,
                                addon.GetCulture.LCIDHex,
                                addon.Identification.ID,
                                addon.GetCulture.ParentCulture,
                                addon.GetCulture.FallbackCulture,
                                addon.Identification.Version,
                                extensionInfo,
                                addon.GetCulture.OEMCodePage);

                syncHelper.Save();

                syncHelper = null;

                return true;
            }
            catch (Exception)
            {
                // Any failure shows an error and returns false; files written before the failure
                // are left in place.
                Lang.ShowErrorMessage(Lang.GetText(637));

                return false;
            }
        }
        // ============================================================================
        internal static PelvaTix.CUtils PelvaTixUtils
        {
            // ============================================================================
            get
            {
                // Created once on first use and shared; DoInstallAddon, Install, Activate and
                // Deactivate create their own CUtils instead.
                if (_addonUtils == null)
                    _addonUtils = new PelvaTix.CUtilsClass();

                return _addonUtils;
            }
        }
        // ============================================================================
        object _IProperties.GetProperty(string Name)
        {
            // ============================================================================
            if (string.Compare(Name, "ValidateExisting", true) == 0)
                return _validateExisting;
            else
                return null;
        }
        // ============================================================================
        bool _IProperties.SetProperty(string Name, object Value)
        {
            // ============================================================================
            if (string.Compare(Name, "ValidateExisting", true) == 0)
            {
                // Only the name ValidateExisting, in any case, is supported, and any other name
                // returns false. The value is converted through SafeValueBool, and the helper COM
                // object is released once it has been used.
                LormeVio.CUtils utils = new LormeVio.CUtilsClass();
                _validateExisting = utils.SafeValueBool(Value);

                if (Marshal.IsComObject(utils))
                    Marshal.ReleaseComObject(utils);

                return true;
            }
            else
                return false;
        }
        #endregion
    }
}
