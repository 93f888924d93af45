Option Strict On
Option Explicit On


Namespace Tordezo.Translator.Properties

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")>  _
    Friend NotInheritable Class Settings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings), Settings)
        
        Public Sub New()
        End Sub
        
        Public Shared ReadOnly Property [Default]() As Settings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://services.vendor.example/WebServices/CustomerService.asmx"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property Tordezo_Translator_ca_tordezo_www_Customer() As String
            Get
                Return CType(Me("Tordezo_Translator_ca_tordezo_www_Customer"),String)
            End Get
        End Property
    End Class
End Namespace
