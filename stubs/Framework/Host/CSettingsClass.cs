// Framework stand-in: the framework settings (RalleRix.CSettings). A setting is read from the
// registry (Software\Tordezo\Framework\Settings, by the DalbeDor member's name) where LetSetting
// stored it, else from the defaults of the framework's Settings.xml, else it is Nothing; a True/False
// value is a Boolean.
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
            bool flag;
            return bool.TryParse(value, out flag) ? (object)flag : value;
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

        /// <summary>
        /// The settings editor, on the settings of the category (those named "das" + category): a
        /// check box for each True/False setting, a text box for the others. OK stores them and
        /// gives True; Cancel gives False.
        /// </summary>
        public bool ShowEditor(RalleRix.CParamEditorParameters Parameters, string InitialCategory, string InitialSubCategory, string Section)
        {
            using (var form = new System.Windows.Forms.Form { Text = InitialCategory, AutoSize = true })
            {
                var panel = new System.Windows.Forms.FlowLayoutPanel { FlowDirection = System.Windows.Forms.FlowDirection.TopDown, AutoSize = true, Dock = System.Windows.Forms.DockStyle.Fill };
                var editors = new Dictionary<RalleRix.DalbeDor, System.Windows.Forms.Control>();
                foreach (string name in _defaults.Keys)
                {
                    RalleRix.DalbeDor setting;
                    if (!name.StartsWith("das" + InitialCategory, System.StringComparison.OrdinalIgnoreCase) || !System.Enum.TryParse(name, out setting)) continue;
                    string value = System.Convert.ToString(GetSetting(setting));
                    bool check;
                    System.Windows.Forms.Control editor = bool.TryParse(value, out check)
                        ? new System.Windows.Forms.CheckBox { Name = name, Text = name.Substring(3), Checked = check, AutoSize = true }
                        : (System.Windows.Forms.Control)new System.Windows.Forms.TextBox { Name = name, Text = value };
                    editors[setting] = editor;
                    panel.Controls.Add(editor);
                }
                var ok = new System.Windows.Forms.Button { Name = "OK", Text = "OK", DialogResult = System.Windows.Forms.DialogResult.OK };
                var cancel = new System.Windows.Forms.Button { Name = "Cancel", Text = "Cancel", DialogResult = System.Windows.Forms.DialogResult.Cancel };
                panel.Controls.Add(ok);
                panel.Controls.Add(cancel);
                form.Controls.Add(panel);
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                if (form.ShowDialog() != System.Windows.Forms.DialogResult.OK) return false;
                foreach (var editor in editors)
                    LetSetting(editor.Key, editor.Value is System.Windows.Forms.CheckBox ? (object)((System.Windows.Forms.CheckBox)editor.Value).Checked : editor.Value.Text);
                return true;
            }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::RalleRix._CSettings.IsSettingAvailableDisconnected(global::RalleRix.DalbeDor Setting) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
