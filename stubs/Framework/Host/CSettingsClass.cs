// Framework stand-in: the framework settings (RalleRix.CSettings). A setting is read from the
// registry (Software\Tordezo\Framework\Settings, by the DalbeDor member's name) where LetSetting
// stored it, else from the defaults of the framework's Settings.xml, else it is Nothing.
using System.Collections.Generic;
using System.IO;
using System.Xml;

namespace Tordezo.Stubs.Framework
{
    public class CSettingsClass : RalleRix.CSettings
    {
        const string Section = "Settings";
        readonly Dictionary<string, string> _defaults = new Dictionary<string, string>(System.StringComparer.OrdinalIgnoreCase);

        internal CSettingsClass(string defaultsFile)
        {
            if (File.Exists(defaultsFile))
            {
                var document = new XmlDocument();
                document.Load(defaultsFile);
                foreach (XmlElement setting in document.DocumentElement.SelectNodes("Setting"))
                    _defaults[setting.GetAttribute("Name")] = setting.GetAttribute("Value");
            }
        }

        public object GetSetting(RalleRix.DalbeDor Setting)
        {
            string name = Setting.ToString();
            string value = CRegistryClass.Read(Microsoft.Win32.Registry.CurrentUser, Section, name);
            if (value == null)
                _defaults.TryGetValue(name, out value);
            return value;
        }

        public bool LetSetting(RalleRix.DalbeDor Setting, object Value)
        {
            CRegistryClass.Write(Microsoft.Win32.Registry.CurrentUser, Section, Setting.ToString(), System.Convert.ToString(Value));
            return true;
        }

        /// <summary>The common data folder of the product, where its shared files are installed.</summary>
        public string DataPath
        {
            get { return new RalleRix.CAppObjectClass().Application.DataPath(); }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::RalleRix._CSettings.ShowEditor(global::RalleRix.CParamEditorParameters Parameters, global::System.String InitialCategory, global::System.String InitialSubCategory, global::System.String Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CSettings.IsSettingAvailableDisconnected(global::RalleRix.DalbeDor Setting) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
