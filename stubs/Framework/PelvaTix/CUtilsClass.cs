// Framework stand-in: PelvaTix.CUtils, the core's add-on loader. The installed add-ons are the rows
// of DynaExtensionModules (ID, Contents: the add-on's document, Kind, IsActive, Priority); an
// add-on's document names the class that reads it (its ProgId), created as COM would.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;

namespace PelvaTix
{
    public class CUtilsClass : CUtils
    {
        static Tordezo.Stubs.Framework.CConnectionClass Open(SysaFen.CConnection connection)
        {
            return (Tordezo.Stubs.Framework.CConnectionClass)(connection ?? new RalleRix.CAppObjectClass().Application.Database.Connection);
        }

        /// <summary>The add-ons installed in the company, read from their documents.</summary>
        public EvmeVio.IAddons GetInstalledAddons(SysaFen.CConnection Connection = null)
        {
            var addons = new InstalledAddonsClass();
            foreach (DataRow row in Open(Connection).Fill("SELECT Contents FROM DynaExtensionModules ORDER BY Priority", -1, null).Rows)
            {
                var document = new Tordezo.Stubs.Framework.XMLDOMDocument();
                document.loadXML(Convert.ToString(row["Contents"]));
                EvmeVio.IAddon addon = GetAddonFromDocument(document);
                if (addon != null)
                    addons.Add(addon);
            }
            return addons;
        }

        /// <summary>
        /// The add-on of a document: the class its root's ProgId names, loaded from the document;
        /// Nothing when no loaded class has that ProgId or it cannot read the document.
        /// </summary>
        public EvmeVio.IAddon GetAddonFromDocument(MSXML2.IXMLDOMDocument2 Document)
        {
            Type type = Tordezo.Stubs.Framework.ClassFactory.Find(Convert.ToString(Document.documentElement.getAttribute("ProgId")));
            if (type == null)
                return null;
            var addon = (EvmeVio.IAddon)Activator.CreateInstance(type);
            return addon.Loader.LoadFromDocument(Document) ? addon : null;
        }

        /// <summary>An add-on may be installed when no installed add-on has its ID, unless the existing one is not to be checked.</summary>
        public bool Validate(EvmeVio.IAddons InstalledAddons, EvmeVio.IAddon Addon, bool ValidateExisting = true)
        {
            if (ValidateExisting && InstalledAddons != null)
                foreach (EvmeVio.IAddon installed in InstalledAddons)
                    if (string.Equals(installed.Identification.ID, Addon.Identification.ID, StringComparison.OrdinalIgnoreCase))
                        return false;
            return true;
        }

        /// <summary>Writes the add-on's document in DynaExtensionModules, replacing the row of its ID.</summary>
        public bool CommitExtensionModule(EvmeVio.IAddon ExtensionModule, ref SysaFen.CConnection Connection)
        {
            var document = new Tordezo.Stubs.Framework.XMLDOMDocument();
            document.loadXML("<Addon/>");
            MSXML2.IXMLDOMElement root = document.documentElement;
            ((LormeVio.IXMLSerializable)ExtensionModule).XMLSerialize(ref root);
            var connection = Open(Connection);
            connection.NonQuery("DELETE FROM DynaExtensionModules WHERE ID = ?", ExtensionModule.Identification.ID);
            connection.NonQuery("INSERT INTO DynaExtensionModules (ID, Contents, Kind, IsActive, Priority) VALUES (?, ?, ?, ?, ?)",
                ExtensionModule.Identification.ID, document.xml, (int)ExtensionModule.Kind, ExtensionModule.IsActive, ExtensionModule.Priority);
            return true;
        }

        /// <summary>Writes the add-on's activation and priority in its DynaExtensionModules row.</summary>
        public void SetExtensionPriorityAndActivation(EvmeVio.IAddon Addon)
        {
            Open(null).NonQuery("UPDATE DynaExtensionModules SET IsActive = ?, Priority = ? WHERE ID = ?", Addon.IsActive, Addon.Priority, Addon.Identification.ID);
        }

        /// <summary>Writes the add-on's document to the file, compressed as LormeVio.CUtils.UncompressData reads it.</summary>
        public bool ExportAddon(EvmeVio.IAddon Addon, string Filename)
        {
            var document = new Tordezo.Stubs.Framework.XMLDOMDocument();
            document.loadXML("<Addon/>");
            MSXML2.IXMLDOMElement root = document.documentElement;
            ((LormeVio.IXMLSerializable)Addon).XMLSerialize(ref root);
            new LormeVio.CUtilsClass().CreateCompressedFile(Filename, document.xml, false);
            return true;
        }

        #region Declared by the interfaces, not called: they throw
        string _CUtils.GetInstalledAddonGuids() { throw new NotImplementedException(); }
        bool _CUtils.SelectAddon(ref EvmeVio.IAddon Addon, ref bool Create) { throw new NotImplementedException(); }
        bool _CUtils.SelectBasedOnAddon(ref EvmeVio.IAddon Addon, ref string FilePath) { throw new NotImplementedException(); }
        bool _CUtils.GenerateAddonIdentificationInfo(EvmeVio.IAddon Addon, ref string DevPrefix) { throw new NotImplementedException(); }
        bool _CUtils.SelectAddonBrowser(ref EvmeVio.IAddon Addon, ref bool Create) { throw new NotImplementedException(); }
        bool _CUtils.ManageAddons(bool LoadModuleList, bool AskUserOpenParamEditor) { throw new NotImplementedException(); }
        bool _CUtils.ValidateAddonsLicenses() { throw new NotImplementedException(); }
        bool _CUtils.VerifyAddonLicensingFromID(ref string ID) { throw new NotImplementedException(); }
        void _CUtils.UpdateLanguageAddonsActivation(EvmeVio.IAddons InstalledAddons) { throw new NotImplementedException(); }
        void _CUtils.UpdateAddonToCurrentVersion() { throw new NotImplementedException(); }
        void _CUtils.DisplayCustomizationInformationForm(string DesignerObjectID, RalleRix.CModules ExtendedForms, RalleRix.CModules DetailForms, RalleRix.CModules Reports) { throw new NotImplementedException(); }
        VBA.Collection _CUtils.GetAddons(ref bool ValidateLicenses, ref bool ValidateSourceLicense) { throw new NotImplementedException(); }
        EvmeVio.IAddon _CUtils.GetAddonFromFile(string Filename) { throw new NotImplementedException(); }
        EditSetComparisonResult _CUtils.CompareAddonVersion(EvmeVio.IAddon Addon) { throw new NotImplementedException(); }
        EditSetComparisonResult _CUtils.CompareEditSetVersion(string EditSetVersion, string EditSetMinVersion, string EditSetMaxVersion) { throw new NotImplementedException(); }
        bool _CUtils.CheckVersionAddon(EvmeVio.IAddon Addon) { throw new NotImplementedException(); }
        bool _CUtils.CheckFileAccess(string Filename) { throw new NotImplementedException(); }
        bool _CUtils.UpdateDisplayLanguage(string GUID) { throw new NotImplementedException(); }
        bool _CUtils.SynchronizeUserResources() { throw new NotImplementedException(); }
        EvmeVio.IAddonId _CUtils.GetAddonId(MSXML2.IXMLDOMElement Element) { throw new NotImplementedException(); }
        EvmeVio.IAddon _CUtils.GetAddonFromDB(ref string ID) { throw new NotImplementedException(); }
        EvmeVio.IBasicAddonInfos _CUtils.GetInstalledAddonsBasicInfo(SysaFen.CConnection Connection) { throw new NotImplementedException(); }
        void _CUtils.SynchronizeAddonChanges(ref SysaFen.CConnection Connection) { throw new NotImplementedException(); }
        #endregion
    }

    /// <summary>Framework stand-in: EvmeVio.IAddons, the installed add-ons, 1-based, keyed by their ID.</summary>
    public class InstalledAddonsClass : EvmeVio.IAddons
    {
        readonly List<EvmeVio.IAddon> _addons = new List<EvmeVio.IAddon>();

        public int Count { get { return _addons.Count; } }
        internal void Add(EvmeVio.IAddon addon) { _addons.Add(addon); }
        public void Add(ref EvmeVio.IAddon Item, ref object Key, ref object Before, ref object After) { _addons.Add(Item); }
        int IndexOf(object Index)
        {
            return Index is string ? _addons.FindIndex(a => string.Equals(a.Identification.ID, (string)Index, StringComparison.OrdinalIgnoreCase)) : Convert.ToInt32(Index) - 1;
        }
        public void Remove(ref object Index) { _addons.RemoveAt(IndexOf(Index)); }
        public EvmeVio.IAddon Item(ref object Index) { return _addons[IndexOf(Index)]; }
        public bool Exists(ref object Index) { int i = IndexOf(Index); return i >= 0 && i < _addons.Count; }
        public void Clear() { _addons.Clear(); }
        public IEnumerator GetEnumerator() { return _addons.GetEnumerator(); }
    }
}
