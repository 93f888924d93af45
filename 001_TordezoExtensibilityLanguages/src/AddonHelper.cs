using System;
using System.Collections.Generic;
using System.Xml;
using Tordezo.Foundation;
using Tordezo.Resources.Languages;
using RalleRix;
using MSXML2;
using VBA;
using System.Windows.Forms;
using SysaFen;
using BelraRen;
using System.Runtime.InteropServices;
using LormeVio;
using NorriTo;
using Tordezo.Common.Components;

namespace Tordezo.Extensibility.Languages
{
    /// <summary>
    /// A helper class with some effective code for working with the different
    /// Addin related object, and converting them into each other.
    /// </summary>
    [ComVisibleAttribute(false)]
    public class AddonHelper
    {
        /// <summary>
        /// This key is shared by EncryptLicenseType and DecryptLicenseType, so both must keep using
        /// the same value.
        /// </summary>
        private const string EncryptLicenseTypeKey = "<license-type-key>";

        /// <summary>
        /// Returns the current language resource, if any.
        /// </summary>
        /// <returns></returns>
        private static LanguageResource GetCurrentDLR()
        {
            // Any failure constructing the current resource is treated as there being no language
            // resource loaded.
            try
            {
                return new LanguageResource();
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Allows the user to browse for a suitable DLR filename.
        /// </summary>
        /// <returns></returns>
        private static string GetDLRFilename()
        {
            // The dialog is owned by the top form when there is one, and falls back to the main
            // form handle otherwise.
            Form _TopForm = CrossThreadDispatcher.GetTopForm();
            int _hWnd = Foundation.Instances.Application.MainFormhWnd;

            if (_TopForm != null)
            {
                // The dialog must be shown on the thread that owns the top form, so calls from
                // other threads are marshalled there and the result is returned.
                if (_TopForm.InvokeRequired)
                {
                    // We cant directly call ourself from this
                    // thread, so we call the method on the
                    // form with a delegate
                    return (string)_TopForm.Invoke(new GetDLRFilenameProc(GetDLRFilename));
                }
                else
                {
                    // We can call the method directly, so we set the Handle
                    // accordingly.
                    _hWnd = _TopForm.Handle.ToInt32();
                }
            }

            // If we reached this point, we can call the method directly as we are
            // is the same thread as the Top form.
            string ret = string.Empty;
            // A cancelled dialog yields an empty string, which ImportDLR treats as nothing to
            // import.
            if (Foundation.Instances.Application.AppObject.Utils.
                ShowOpen(_hWnd, ref ret, EvmeVio.FileType.ftDLRLanguage,
                false, Environment.GetFolderPath(Environment.SpecialFolder.Personal)))
            {
                return ret;
            }

            return string.Empty;
        }

        /// <summary>
        /// Checks wether the indicated file is a language
        /// resource file.
        /// </summary>
        /// <param name="filename">The filename to analyse</param>
        /// <returns>True if its a DLR, false otherwise.</returns>
        private static bool IsDLR(string filename)
        {
            try
            {
                // Only well-formedness is checked here, so any readable XML file passes, whatever
                // its content.
                XmlDocument doc = new XmlDocument();
                doc.Load(filename);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Imports a language resource by allowing the user
        /// to view in an open file dialog those indicated.
        /// </summary>
        /// <returns>The resulting LanguageResource, or null if some error happened</returns>
        public static LanguageResource ImportDLR()
        {
            return ImportDLR(GetDLRFilename());
        }

        /// <summary>
        /// Imports a language resource.
        /// </summary>
        /// <param name="filename">The filename of the file to import</param>
        /// <returns>The resulting LanguageResource, or null if some error happened</returns>
        public static LanguageResource ImportDLR(string filename)
        {
            // 1. Need to check the specified file is valid
            if (!string.IsNullOrEmpty(filename))
            {
                // A file that is not loadable XML gets message 1202 and a null result.
                if (IsDLR(filename))
                {
                    // 2. Check to see if we already have a DLR file loaded.
                    // If so, then we will need to delete it first.
                    LanguageResource dlr = GetCurrentDLR();
                    bool _deleteSuccess = false;
                    if (dlr != null)
                    {
                        if (Foundation.Instances.Application.ShowMessage(Lang.GetText(1117),
                            Foundation.Instances.Application.Title, MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) == DialogResult.Yes)
                        {
                            try
                            {
                                // The flag is set to the negation of Remove, so it ends up true
                                // only when removal reports failure. The import below runs only
                                // while it stays false: when there is no current resource, when
                                // the user answers No, or when Remove returns true.
                                _deleteSuccess = !dlr.Remove();
                            }
                            catch (Exception)
                            {
                                // If Remove throws, the flag is set, so the import is skipped
                                // silently and the method returns null without a message.
                                _deleteSuccess = true;
                            }
                        }
                    }
                    else _deleteSuccess = false;

                    // 3. As we are now with no language on the system,
                    // we can import the new one.
                    if (!_deleteSuccess)
                    {
                        LanguageInterface _resource = ModifyLanguageInterface(filename);
                        // ModifyLanguageInterface may return an Addon when the file is a
                        // compressed addon. Only a LanguageResource is committed here, and
                        // anything else gets warning 1119.
                        if (_resource != null && _resource is LanguageResource)
                        {
                            LanguageResource _dlr = (LanguageResource)_resource;
                            // When Commit returns false, the resource is not returned, so the
                            // caller receives null after the warning.
                            if (_dlr.Commit())
                            {
                                Foundation.Instances.Application.ShowMessage(Lang.GetText(1201),
                                    Foundation.Instances.Application.Title, MessageBoxButtons.OK,
                                    MessageBoxIcon.Information);
                                return _dlr;
                            }
                            else
                            {
                                Foundation.Instances.Application.ShowMessage(Lang.GetText(1119),
                                    Foundation.Instances.Application.Title, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning);
                                return null;
                            }
                        }
                        else
                        {
                            Foundation.Instances.Application.ShowMessage(Lang.GetText(1119),
                                        Foundation.Instances.Application.Title, MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning);
                            return null;
                        }
                    }

                }
                else
                    Foundation.Instances.Application.ShowMessage(Lang.GetText(1202),
                        Foundation.Instances.Application.Title, MessageBoxButtons.OK,
                        MessageBoxIcon.Stop);
            }
            return null;
        }

        /// <summary>
        /// Converts a DLR to a SXL addon, based on the provided information.
        /// </summary>
        /// <param name="resource">The DLR to convert</param>
        /// <returns>The resulting SXL</returns>
        public static Addon ConvertDLRToSXL(LanguageResource resource)
        {
            return ConvertDLRToSXL(resource, string.Empty);
        }

        /// <summary>
        /// Converts a DLR to a SXL addon, based on the provided information.
        /// </summary>
        /// <param name="resource">The DLR</param>
        /// <param name="addonName">An explicit Addon name</param>
        /// <returns>The resulting SXL</returns>
        public static Addon ConvertDLRToSXL(LanguageResource resource, string addonName)
        {
            // The addon is built from the resource's current document element. The language must
            // be deserialized before the identification fields below are overwritten.
            Addon _addon = new Addon(resource.GetCurrentContents().DocumentElement, 
                AddonTypeOfAction.DesignOpenAddon);
            _addon.Language.Deserialize();
            if (!string.IsNullOrEmpty(addonName))
                _addon.Identification.Name = addonName;
            // Need to set the language ids
            object _lang = _addon.Language.Lcid;
            // Type.Missing fills the optional COM parameters of Collection.Add, leaving key and
            // position unspecified.
            object _after = Type.Missing;
            object _before = Type.Missing;
            object _count = Type.Missing;
            _addon.Identification.Languages = CreateVbaCollection();
            _addon.Identification.Languages.Add( ref _lang,  ref _after,  ref _before, ref _count);
            
            _addon.Identification.Version = "1.0.0";
            // The "b" format gives the braced form, for example
            // {xxxxxxxx-xxxx-xxxx-xxxx-xxxxxxxxxxxx}, which is the form HasAddon compares against.
            _addon.Identification.ID = Guid.NewGuid().ToString("b");
            // Both ID and key are new on every conversion, so committing a converted pack always
            // finds no match in HasAddon and installs it rather than updating.
            _addon.Identification.PrivateKey = Guid.NewGuid().ToString("b");
            _addon.Identification.FrameworkVersion = Foundation.Instances.Application.AppObject.FrameworkVersion;
            _addon.Identification.FrameworkMinVersion = Foundation.Instances.Application.AppObject.FrameworkMinVersion;
            // The maximum framework version is left empty, while the current and minimum versions
            // come from the running application.
            _addon.Identification.FrameworkMaxVersion = "";

            return _addon;
        }

        /// <summary>
        /// The collection is created through the COM helper. The helper is released whatever
        /// happens, and the collection itself goes to the caller.
        /// </summary>
        private static VBA.Collection CreateVbaCollection()
        {
            CScriptHelper helper = new CScriptHelper();
            try
            {
                return helper.CreateCollection();
            }
            finally
            {
                if (helper != null && Marshal.IsComObject(helper))
                {
                    Marshal.ReleaseComObject(helper);
                }
            }
        }

        /// <summary>
        /// Saves the provided language to the specified filename.
        /// Export filenames are not supported at this level.
        /// </summary>
        /// <param name="language">The language object to save</param>
        /// <param name="filename">The filename to save to.</param>
        /// <returns>True in case of success, false differently.</returns>
        public static bool SaveToFile(LanguageInterface language, ref string filename)
        {
            if (language is Addon)
            {
                return SaveSXLToFile((Addon)language, ref filename);
            }
            else if (language is LanguageResource)
            {
                return SaveDLRToFile((LanguageResource)language, ref filename);
            }
            // If we reach here, the type of resource cannot be saved as a file.
            return false;
        }

        /// <summary>
        /// Utility method to ensure we save our resources with the correct extension denoted
        /// </summary>
        /// <param name="filename">The filename to set extensions on</param>
        /// <param name="extension">The extension to append, if needed.</param>
        /// <returns>The same filename modified if needed.</returns>
        public static string SetRightExtension(string filename, string extension)
        {
            // Examples: "pack" with ".dlr" gives "pack.dlr". "Pack.DLR" is returned unchanged
            // because the comparison ignores case. "a" is shorter than the extension and gives
            // "a.dlr". "a.sxl" with ".dlr" gives "a.sxl.dlr".
            if (filename.Length >= extension.Length)
            {
                if (string.Compare(filename.Substring( filename.Length - extension.Length ), extension, true) != 0)
                {
                    return filename + extension;
                }
                return filename;
            }
            else
            {
                return filename + extension;
            }
        }

        /// <summary>
        /// Saves the provided DLR language resource out as a file, checking if the filename
        /// provided is valid or not.
        /// </summary>
        /// <param name="resource">The langauge resource</param>
        /// <param name="filename">An empty filename, or the filename to save to. Note that you should
        /// always check the filename of the saved file after calling this method</param>
        /// <returns>True on success, otherwise false</returns>
        public static bool SaveDLRToFile(LanguageResource resource, ref string filename)
        {
            // An empty name opens the dialog. A cancelled dialog leaves the name empty, and the
            // method returns false.
            if (string.IsNullOrEmpty(filename))
                filename = BrowseForFilename(filename, EvmeVio.FileType.ftDLRLanguage);
            if (!string.IsNullOrEmpty(filename))
            {
                // The ref name may gain an extension here, so the caller's variable can differ
                // from what it passed in.
                filename = SetRightExtension(filename, ".dlr");
                resource.GetCurrentContents().Save(filename);
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Saves the provided SXL language resource out as a file, checking if the filename
        /// provided is valid or not.
        /// </summary>
        /// <param name="addon">The langauge resource</param>
        /// <param name="filename">An empty filename, or the filename to save to. Note that you should
        /// always check the filename of the saved file after calling this method</param>
        /// <returns>True on success, otherwise false</returns>
        public static bool SaveSXLToFile(Addon addon, ref string filename)
        {
            if (string.IsNullOrEmpty(filename))
                filename = BrowseForFilename(filename, EvmeVio.FileType.ftSXLLanguage);
            if (!string.IsNullOrEmpty(filename))
            {
                // As with DLR files, the caller's filename may gain ".sxl" here.
                filename = SetRightExtension(filename, ".sxl");
                IXMLDOMDocument2 _doc = Foundation.Instances.Application.Utils.CreateXMLDocument();
                LormeVio.CUtils _utils = new LormeVio.CUtils();
                try
                {
                    // The content is serialized under a root element named Addon, which is the
                    // element FindAddonNode looks for when the file is read back.
                    _doc.appendChild(addon.Loader.Serialize(_doc.createElement("Addon")));
                    _utils.CreateCompressedFile(filename, _doc.xml, true);
                    return true;
                }
                finally
                {
                    if (_doc != null && Marshal.IsComObject(_doc))
                    {
                        // The COM objects are released in finally, so they are freed even when
                        // serialization or compression throws.
                        Marshal.ReleaseComObject(_doc);
                    }
                    if (_utils != null && Marshal.IsComObject(_utils))
                    {
                        Marshal.ReleaseComObject(_utils);
                    }
                }
            }
            else return false;
        }

        /// <summary>
        /// Encrypts a license type to an internal representation
        /// </summary>
        /// <param name="value">The license value to encrypt</param>
        /// <returns>The encrypted version</returns>
        public static string EncryptLicenseType(string value)
        {
            CEncrypt encrypt = null;
            try
            {
                encrypt = new CEncrypt();
                // The same constant key is used for both directions. Changing it leaves values
                // encrypted earlier impossible to decrypt.
                return encrypt.EncryptData(value, EncryptLicenseTypeKey, false, true);
            }
            finally
            {
                if (encrypt != null && Marshal.IsComObject(encrypt))
                {
                    // The COM object is released even when encryption throws.
                    Marshal.ReleaseComObject(encrypt);
                }
            }
        }

        /// <summary>
        /// Decrypts a license type from an internal representation
        /// </summary>
        /// <param name="value">The license value to decrypt</param>
        /// <returns>The decrypted version</returns>
        public static string DecryptLicenseType(string value)
        {
            CEncrypt encrypt = null;
            try
            {
                encrypt = new CEncrypt();
                return encrypt.DecryptData(value, EncryptLicenseTypeKey, false, true);
            }
            finally
            {
                if (encrypt != null && Marshal.IsComObject(encrypt))
                {
                    Marshal.ReleaseComObject(encrypt);
                }
            }
        }

        /// <summary>
        /// Analyses the provided filename and tries to modify it into the right
        /// LanguageInterface type, like a Addon or a LanguageResource. Useful when
        /// you are unsure of which type is being modified.
        /// </summary>
        /// <param name="filename">The filename to analyse</param>
        /// <returns>The modified language, or null if something goes wrong</returns>
        public static LanguageInterface ModifyLanguageInterface(string filename)
        {
            // The compressed addon format is tried first. TryModifyAddon returns null when the
            // text does not load as XML or the kind is not "2", and only then is the file read as
            // a plain XML language resource.
            LanguageInterface resource = TryModifyAddon(filename);
            if (resource == null)
            {
                resource = TryModifyLanguageResource(filename);
            }
            return resource;
        }

        /// <summary>
        /// Tries to modify a Addon object from a file
        /// </summary>
        /// <param name="filename">The file to analyse</param>
        /// <returns>The created Addon, or null if there is a problem.</returns>
        private static Addon TryModifyAddon(string filename)
        {
            LormeVio.CUtils _utils = null;
            IXMLDOMDocument2 _doc = Foundation.Instances.Application.Utils.CreateXMLDocument();
            try
            {
                _utils = new LormeVio.CUtils();
                string _xml = _utils.GetCompressedFileText(filename, true);
                if (_doc.loadXML(_xml))
                {
                    // Only kind "2" on the Addon or ExtensionModule element is taken as an addon.
                    // Any other or missing kind falls through to the language resource path.
                    if (string.Compare(ExtractAddonKind(_doc), "2", true) == 0)
                    {
                        Addon _addon = new Addon(AddonTypeOfAction.DesignOpenAddon);
                        _addon.Loader.LoadFromDocument(_doc);
                        // The revision is raised on every load, so each open or import of the same
                        // addon file produces a higher revision than the one stored in the file.
                        _addon.Identification.IncrementRevision();
                        return _addon;
                    }
                }
                return null;
            }
            finally
            {
                if (_utils != null && Marshal.IsComObject(_utils))
                {
                    Marshal.ReleaseComObject(_utils);
                }
            }
        }

        /// <summary>
        /// Tries to modify a LanguageResource from a file
        /// </summary>
        /// <param name="filename">The file to analyse</param>
        /// <returns>The created LanguageResource, or null if there is a problem.</returns>
        private static LanguageResource TryModifyLanguageResource(string filename)
        {
            try
            {
                XmlDocument _doc = new XmlDocument();
                _doc.Load(filename);
                LanguageResource _resource = new LanguageResource(_doc);
                _resource.Language.Deserialize();
                return _resource;
            }
            catch (Exception ex)
            {
                // Load and parse errors propagate to the caller of ModifyLanguageInterface.
                // ImportDLR has already checked that the file parses as XML before it gets here.
                throw (ex);
            }
        }

        /// <summary>
        /// Creates a new Addon which contains no meta data
        /// other than the bare minimum.
        /// </summary>
        /// <returns>The newly created addon</returns>
        public static Addon CreateEmptyAddon()
        {
            Addon _addon = new Addon(AddonTypeOfAction.DesignCreateNewEmptyAddon);
            // Need to create default data
            _addon.Language.Deserialize();
            
            // We create defauts for these keys
            _addon.Identification.Version = "1.0.0";
            // Unlike culture-based addons, an empty addon gets no Languages collection here, only
            // version, ID and key.
            _addon.Identification.ID = Guid.NewGuid().ToString("b");
            _addon.Identification.PrivateKey = Guid.NewGuid().ToString("b");
            return _addon;
        }

        /// <summary>
        /// Provided an existing culture, it modifies its parents to create an
        /// "empty" addon
        /// </summary>
        /// <param name="culture">The culture to work with</param>
        /// <returns>The modified Addon with meta data.</returns>
        public static Addon CreateAddonFromCulture(ICulture culture)
        {
            return CreateAddonFromCulture(new Addon(culture));
        }

        /// <summary>
        /// Provided an existing addon, it modifies its properties to create a
        /// "standard" addon, one that has version, editing information, and other
        /// data.
        /// </summary>
        /// <param name="addon">The addon to work with</param>
        /// <returns>The modified Addon with meta data.</returns>
        public static Addon CreateAddonFromCulture(Addon addon)
        {
            addon.Language.Deserialize();
            // Culture-based addons store the LCID in its hex form, whereas ConvertDLRToSXL stores
            // the resource's Lcid value.
            object _lcid = addon.GetCulture.LCIDHex;
            // Need to set the language ids
            object _after = Type.Missing;
            object _before = Type.Missing;
            object _count = Type.Missing;
            // Any existing Languages collection on the addon is discarded and replaced with one
            // holding only this culture.
            addon.Identification.Languages = CreateVbaCollection();
            addon.Identification.Languages.Add(ref _lcid, ref _after, ref _before, ref _count);
            addon.Identification.Version = "1.0.0";
            addon.Identification.ID = Guid.NewGuid().ToString("b");
            addon.Identification.PrivateKey = Guid.NewGuid().ToString("b");
            return addon;
        }

        /// <summary>
        /// Commits the given addin to the database, updating it if it exists,
        /// or creating it from the beggining if it does not exist.
        /// </summary>
        /// <param name="resource">The resource to commit</param>
        public static void CommitResourceToDatabase(LanguageInterface resource)
        {
            // A null resource or any type other than Addon or LanguageResource is ignored without
            // error.
            if (resource != null)
            {
                if (resource is Addon)
                {
                    CommitAddonToDatabase((Addon)resource);
                }
                else if (resource is LanguageResource)
                {
                    CommitDLRToDatabase((LanguageResource)resource);
                }
            }
        }

        /// <summary>
        /// Commits an Addon to the database, throwing exception if there is a problem
        /// with the operation.
        /// </summary>
        /// <param name="addon">The addon to install or update</param>
        private static void CommitAddonToDatabase(Addon addon)
        {
            // Nothing is written when no connection exists and no database gets selected.
            if (OpenDatabase())
            {
                // The addon's braced ID decides whether the database row is updated or installed
                // fresh.
                if (HasAddon(addon.Identification.ID))
                {
                    addon.UpdateDatabase();
                }
                else
                {
                    addon.Install();
                }
            }
        }

        /// <summary>
        /// Commits an Addon to the database, throwing exception if there is a problem
        /// with the operation.
        /// </summary>
        /// <param name="resource">The dlr to commit to database</param>
        private static void CommitDLRToDatabase(LanguageResource resource)
        {
            if (OpenDatabase())
            {
                resource.Commit();
            }
        }

        /// <summary>
        /// Determines wether the database has a particular addon with the specified ID key
        /// </summary>
        /// <param name="key">The ID to check, along with braces</param>
        /// <returns>True if it has it, false if it does not have it.</returns>
        private static bool HasAddon(string key)
        {
            CRecordset rs = null;
            try
            {
                // The ID is passed as a parameter rather than joined into the SQL text.
                rs = Foundation.Instances.Application.AppObject.Database.Connection.OpenRS(
                    "SELECT ID FROM DynaExtensionModules WHERE ID = ?", EvmeVio.OpenModeEnum.omDefault,
                    default(EvmeVio.OpenOptionsEnum), key, -1);
                if (rs != null)
                {
                    bool ret = rs.HasRecords;
                    // The recordset is closed before its COM reference is released in finally.
                    rs.CloseRecordset();
                    return ret;
                }
                return false;
            }
            catch (Exception)
            {
                // A query failure reads as "not present", which makes the caller install rather
                // than update.
                return false;
            }
            finally
            {
                if (rs != null && Marshal.IsComObject(rs))
                {
                    Marshal.ReleaseComObject(rs);
                }
            }
        }

        /// <summary>
        /// Extracts the addon kind type from the respective Addon element
        /// in there.
        /// </summary>
        /// <param name="doc">The xml to parse</param>
        /// <returns>The Addon type kind, if any</returns>
        private static string ExtractAddonKind(IXMLDOMDocument2 doc)
        {
            IXMLDOMElement el = FindAddonNode(doc);
            if (el != null)
            {
                // The attribute name is matched ignoring case, and the first match wins. A missing
                // element or attribute gives an empty string.
                foreach (IXMLDOMAttribute att in el.attributes)
                {
                    if (string.Compare(att.nodeName, "kind", true) == 0)
                        return Convert.ToString(att.value);
                }
            }
            return string.Empty;
        }

        /// <summary>
        /// Locates the Addon node in the document. It supports
        /// the older ExtensionModule node as well as the new one
        /// </summary>
        /// <param name="doc">The document to search on</param>
        /// <returns>The resulting element</returns>
        private static IXMLDOMElement FindAddonNode(IXMLDOMDocument2 doc)
        {
            // The search spans the whole document, and an Addon element takes precedence over the
            // older ExtensionModule element.
            IXMLDOMElement el = (IXMLDOMElement)doc.selectSingleNode("//Addon");
            if (el == null)
            {
                el = (IXMLDOMElement)doc.selectSingleNode("//ExtensionModule");
            }
            return el;
        }

        /// <summary>
        /// Selects a filename from an open or save dialog
        /// </summary>
        /// <param name="filename">The current filename, if any</param>
        /// <param name="fileType">The file type</param>
        /// <returns>The resulting filename indicated, </returns>
        private static string BrowseForFilename(string filename, EvmeVio.FileType fileType)
        {
            Form _TopForm = CrossThreadDispatcher.GetTopForm();
            int _hWnd = Foundation.Instances.Application.MainFormhWnd;

            if (_TopForm != null)
            {
                // The arguments are passed in the same order as BrowseForFilenameProc declares
                // them, so the marshalled call receives the same filename and type.
                if (_TopForm.InvokeRequired)
                {
                    // We cant directly call ourself from this
                    // thread, so we call the method on the
                    // form with a delegate
                    return (string)_TopForm.Invoke(new BrowseForFilenameProc(BrowseForFilename), 
                        new object[] { filename, fileType });
                }
                else
                {
                    // We can call the method directly, so we set the Handle
                    // accordingly.
                    _hWnd = _TopForm.Handle.ToInt32();
                }
            }

            // If we reached this point, we can call the method directly as we are
            // is the same thread as the Top form.
            if (Foundation.Instances.Application.AppObject.Utils.
                ShowOpen(_hWnd, ref filename, fileType, true,
                Environment.GetFolderPath(Environment.SpecialFolder.Personal)))
            {
                // The dialog writes the chosen path back into the ref parameter. Cancelling gives
                // an empty string, which the save methods treat as a refusal to save.
                return filename;
            }
            else return string.Empty;
        }

        /// <summary>
        /// Opens or selects a database to work with
        /// </summary>
        /// <returns>True if it succeeds, false otherwise</returns>
        private static bool OpenDatabase()
        {
            // An existing connection is reused. Only when none exists is the user asked to select
            // a database.
            if (Foundation.Instances.Application.AppObject.Database.Connection != null)
            {
                return true;
            }
            else
            {
                if (Foundation.Instances.Application.AppObject.Database.SelectDatabase(
                    30, false))
                {
                    return true;
                }
            }
            return false;
        }

        private delegate string GetDLRFilenameProc();

        private delegate string BrowseForFilenameProc(string filename, EvmeVio.FileType fileType);
    }
}
