Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The addresses of Revenu Québec's services: the directory (which gives the others) and the
    ''' reception of documents. They point at this machine, where stubs/RevenuQuebec answers.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:14480/Ws7aExterne/LGSIEE.WSAnnuaire/Annuaire.asmx")>  _
        Public ReadOnly Property Tordezo_Accounting_Payroll_WSObtainInfo_Annuaire() As String
            Get
                Return CType(Me("Tordezo_Accounting_Payroll_WSObtainInfo_Annuaire"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:14480/Ws7aExterne/SW1003/Reception.asmx")>  _
        Public ReadOnly Property Tordezo_Accounting_Payroll_WSSendR1_Reception() As String
            Get
                Return CType(Me("Tordezo_Accounting_Payroll_WSSendR1_Reception"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Tordezo.Accounting.Payroll.My.MySettings
            Get
                Return Global.Tordezo.Accounting.Payroll.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
