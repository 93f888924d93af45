namespace Tordezo.Extensibility.Languages.Properties {
    
    
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default {
            get {
                return defaultInstance;
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://www.addon-portal.example/webservices/plugins/PublishService.asmx")]
        public string Tordezo_Extensibility_Languages_com_tordezo_www_PublishService {
            get {
                return ((string)(this["Tordezo_Extensibility_Languages_com_tordezo_www_PublishService"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://www.addon-portal.example/devsrv/DynaDevServ.asmx")]
        public string Tordezo_Extensibility_Languages_TordezoAddOnService_DynaDevServ {
            get {
                return ((string)(this["Tordezo_Extensibility_Languages_TordezoAddOnService_DynaDevServ"]));
            }
        }
    }
}
