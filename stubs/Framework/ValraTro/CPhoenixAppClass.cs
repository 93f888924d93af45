// Framework stand-in: the accounting application object (ValraTro.CPhoenixApp), which
// CPhoenixAppObject hands out, one for the process. Its texts are the framework's (the "Tordezo"
// project of the language files), its settings are kept in the registry like the framework's, and
// its licence checks answer "not licensed".
namespace ValraTro
{
    public class CPhoenixAppObjectClass : CPhoenixAppObject
    {
        static CPhoenixApp _application;

        public CPhoenixApp PhoenixApplication
        {
            get
            {
                if (_application == null)
                    _application = new CPhoenixAppClass();
                return _application;
            }
        }
    }

    public class CPhoenixAppClass : _CPhoenixApp, CPhoenixApp
    {
        readonly RalleRix.CApplication _framework = new RalleRix.CAppObjectClass().Application;
        readonly CSettings _settings = new Tordezo.Stubs.Framework.CAccountingSettingsClass();
        readonly _CDeclares _declares = new Tordezo.Stubs.Framework.CDeclaresClass();

        public CPhoenixAppClass()
        {
            Edition = SyraLia.PhoenixEditionEnum.peAccountBase;
        }

        public string GetText(int ID, LormeVio.ICulture Culture = null)
        {
            object[] variables = null;
            return _framework.Languages.GetText(ID, "Tordezo", ref variables);
        }

        public string TordezoTitle { get { return _framework.Title; } }
        /// <summary>The accounting program's working folder: the folder it was started in.</summary>
        public string AppPath { get { return System.Environment.CurrentDirectory; } }
        /// <summary>The service subscription: the stand-in's customer holds no Software Assurance plan.</summary>
        public CServSubscription ServiceSubscription { get { return new Tordezo.Stubs.Framework.CServSubscriptionClass(); } }
        public SyraLia.PhoenixEditionEnum Edition { get; set; }
        public _CDeclares Declares { get { return _declares; } }
        /// <summary>The company of the open database.</summary>
        public CCompany Company { get { return new Tordezo.Stubs.Framework.CAccountingCompanyClass(_framework); } }
        public CSettings Settings { get { return _settings; } }
        /// <summary>The accounting queries (inventory helper…) on the company database.</summary>
        public AlmeVan.CQueries Queries { get { return new Tordezo.Stubs.Framework.CAccountingQueriesClass(); } }

        public bool IsExcelAddInLicensed(bool SkipMorePower = false)
        {
            return false;
        }

        #region Declared by the interfaces, not called: they throw
        public void OverrideEdition(SyraLia.PhoenixEditionOverrideEnum OverrideEdition) { throw new System.NotImplementedException(); }
        public string GetEditionDisplayName(SyraLia.PhoenixEditionEnum Edition, bool IsPlatinum, bool IsEnterpriseSQL) { throw new System.NotImplementedException(); }
        public bool IsPerpetualInventoryEnabled() { throw new System.NotImplementedException(); }
        public bool IsSegmentsUsable(bool ForceUpdate = false, SysaFen.CConnection CustomConnection = null) { throw new System.NotImplementedException(); }
        public void CheckAddInsReg() { throw new System.NotImplementedException(); }
        public void SaveEvaluationPeriodFiles() { throw new System.NotImplementedException(); }
        public void StopClientServerLicChk() { throw new System.NotImplementedException(); }
        #endregion
    }
}

namespace Tordezo.Stubs.Framework
{
    // The identifiers of the accounting data objects and forms. A data object's identifier is its
    // header table's name, as the framework stand-in's data objects are keyed (Host/DataObjects.cs).
    public class CDeclaresClass : ValraTro._CDeclares
    {
        public string DATA_CUST { get { return "Cust"; } }
        public string DATA_EMPL { get { return "Empl"; } }
        public string DATA_ITEM { get { return "Item"; } }
        public string DATA_ITEM_ASSEMBLY_HEADER { get { return "AssemblyHdr"; } }
        public string DATA_PURCHASE_HEADER { get { return "PurcHdr"; } }
        public string DATA_SUPP { get { return "Supp"; } }
        public string DATA_TERM { get { return "Term"; } }
        public string DATA_TO_DO { get { return "ToDo"; } }
        public string FORM_CHQ { get { return "FChq"; } }
        public string FORM_CUST_CONTACT { get { return "FCustContact"; } }
        public string FORM_CUST_INFO { get { return "FCustInfo"; } }
        public string FORM_EMPL_INFO { get { return "FEmplInfo"; } }
        public string FORM_EXP_ENTRIES { get { return "FExpEntries"; } }
        public string FORM_INVOICE { get { return "FInvoice"; } }
        public string FORM_INVOICE_CASH_SALES { get { return "FInvoiceCashSales"; } }
        public string FORM_INVOICE_CREDITS { get { return "FInvoiceCredits"; } }
        public string FORM_INVOICE_ORDERS { get { return "FInvoiceOrders"; } }
        public string FORM_INVOICE_QUOTES { get { return "FInvoiceQuotes"; } }
        public string FORM_INVOICING { get { return "FInvoicing"; } }
        public string FORM_OUTLOOK_CUSTOM_WIZARD { get { return "FOutlookCustomWizard"; } }
        public string FORM_PAYMENT { get { return "FPayment"; } }
        public string FORM_PURCHASE { get { return "FPurchase"; } }
        public string FORM_PURCHASE_RECEIVEBILL { get { return "FPurchaseReceivebill"; } }
        public string FORM_PURCHASE_RECEIVEITEMS { get { return "FPurchaseReceiveitems"; } }
        public string FORM_PURCHASE_RECEIVEITEMS_WITHBILL { get { return "FPurchaseReceiveitemsWithbill"; } }
        public string FORM_ROE_WIZARD { get { return "FRoeWizard"; } }
        public string FORM_SUPP_CONTACT { get { return "FSuppContact"; } }
        public string FORM_SUPP_INFO { get { return "FSuppInfo"; } }
        public string FORM_SUPP_PAYMENT { get { return "FSuppPayment"; } }
        public string FORM_ZOOM_CUST { get { return "FZoomCust"; } }
        public string FORM_ZOOM_SUPP { get { return "FZoomSupp"; } }
    }

    // The accounting settings (ValraTro.CSettings): read from the registry
    // (Software\\Tordezo\\Accounting Settings, by the member's name) where LetSetting stored them, else Nothing.
    public class CAccountingSettingsClass : ValraTro.CSettings
    {
        const string Section = "Accounting Settings";

        public object GetSetting(ValraTro.DynaPhoenixAppSettings Setting)
        {
            return CRegistryClass.Read(Microsoft.Win32.Registry.CurrentUser, Section, Setting.ToString());
        }

        /// <summary>A setting of a form (Section) by its key, read from the registry below the accounting settings; else Default.</summary>
        public object GetCustomSetting(string Section, string Key, bool IsBoolean = false, bool UseDBKey = false, object Default = null)
        {
            return CRegistryClass.Read(Microsoft.Win32.Registry.CurrentUser, CAccountingSettingsClass.Section + "\\" + Section, Key) ?? (Default is System.Reflection.Missing ? null : Default);
        }

        public bool LetSetting(ValraTro.DynaPhoenixAppSettings Setting, object Value)
        {
            CRegistryClass.Write(Microsoft.Win32.Registry.CurrentUser, Section, Setting.ToString(), System.Convert.ToString(Value));
            return true;
        }

        #region Declared by the interfaces, not called: they throw
        public void DeleteSetting(string Section, string Key = null) { throw new System.NotImplementedException(); }
        public bool LetCustomSetting(string Section, string Key, bool IsBoolean, bool UseDBKey, object Value) { throw new System.NotImplementedException(); }
        public bool IsSettingAvailableDisconnected(ValraTro.DynaPhoenixAppSettings Setting) { throw new System.NotImplementedException(); }
        #endregion
    }
}
