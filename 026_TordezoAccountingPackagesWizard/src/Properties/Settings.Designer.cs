// The application settings of the wizard (the first commit has no Settings.settings): the
// URL of the publishing web service that PublishService calls.
namespace Tordezo.Accounting.Packages.Wizard.Properties {
    
    
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default {
            get {
                return defaultInstance;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://www.tordezo.example/publish/PublishService.asmx")]
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        public string Tordezo_Accounting_Packages_Wizard_com_tordezo_www_PublishService {
            get {
                return ((string)(this["Tordezo_Accounting_Packages_Wizard_com_tordezo_www_PublishService"]));
            }
        }
    }
}
