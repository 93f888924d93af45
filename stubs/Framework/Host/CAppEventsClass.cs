// Framework stand-in: the application events (RalleRix.CAppEvents). The Raise… members raise the
// matching event to the handlers of the process.
namespace Tordezo.Stubs.Framework
{
    public class CAppEventsClass : RalleRix.CAppEvents
    {
        public event RalleRix.__CAppEvents_TerminateEventHandler Terminate;
        public event RalleRix.__CAppEvents_DelegateLanguageChangeEventHandler DelegateLanguageChange;
        public event RalleRix.__CAppEvents_BeforeLanguageChangedEventHandler BeforeLanguageChanged;
        public event RalleRix.__CAppEvents_AfterLanguageChangedEventHandler AfterLanguageChanged;
        public event RalleRix.__CAppEvents_ConfigurationFileLoadedEventHandler ConfigurationFileLoaded;
        public event RalleRix.__CAppEvents_LicensesLoadedEventHandler LicensesLoaded;

        public void RaiseTerminate()
        {
            if (Terminate != null) Terminate();
        }

        public void RaiseDelegateLanguageChange()
        {
            if (DelegateLanguageChange != null) DelegateLanguageChange();
        }

        /// <summary>Raised around a change of the display language; a handler may cancel it.</summary>
        internal bool RaiseBeforeLanguageChanged()
        {
            bool cancel = false;
            if (BeforeLanguageChanged != null) BeforeLanguageChanged(ref cancel);
            return !cancel;
        }

        internal void RaiseAfterLanguageChanged()
        {
            if (AfterLanguageChanged != null) AfterLanguageChanged();
        }

        public void RaiseConfigurationFileLoaded()
        {
            if (ConfigurationFileLoaded != null) ConfigurationFileLoaded();
        }

        public void RaiseLicensesLoaded()
        {
            if (LicensesLoaded != null) LicensesLoaded();
        }

        #region Declared by the interfaces, not called: they throw
        /// <summary>
        /// Each Raise member of the interface throws NotImplementedException here, so no handler
        /// hears of these events, where the core's class raises the matching event.
        /// </summary>
        void global::RalleRix._CAppEvents.RaiseRequestCustomPermissionCategory(global::System.String PermissionGUID, ref global::System.String Category) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestDesignerObjectHandler(global::System.String DesignerObjectTemplateID, ref global::System.Object DesignerObjectHandler) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseDisplayInfo(global::System.String Message) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseBeforeLicensesLoad() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseShowForm(global::System.String ObjectID, global::System.Boolean Modal, ref global::EvmeVio.FormOpenModeEnum OpenMode, global::System.String Criterias, global::System.Int32 LocatorID, global::EvmeVio.ISection Section, global::EvmeVio.DynaObjectType ObjectType, global::LormeVio.CProperties Properties, global::System.Boolean UpdateUsageData, global::System.Object Parameters, ref global::System.Boolean EventProcessed, ref global::System.Boolean Success) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseShowFormDetail(global::System.String ObjectID, global::System.Boolean Modal, global::System.String Criterias, ref global::System.Boolean EventProcessed, ref global::System.Boolean Success) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaisePrintReport(global::System.String ReportID, global::System.String Criterias, global::System.Boolean PreviewReport, global::System.Boolean ShowPrintDialog, global::System.Boolean UpdateUsageData, ref global::System.Boolean EventProcessed, ref global::System.Boolean Success, ref global::LormeVio.CProperties Properties) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseDataObjectChanged(global::System.String DataObjectId, global::System.String SourceFormID, global::RalleRix.DataObjectChangedReason Reason, global::EvmeVio.IDataSet DataSet, global::System.Int32 RowID) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAddWizardLicenses(ref global::VBRUN.Licenses Value) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestCustomPermissions(global::System.String Section, ref global::RalleRix.CCustomPermissions Permissions) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestCustomDefaultPerm(ref global::RalleRix.CCustomDefaultPerms Permissions) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestSystemCustomPermissions(ref global::RalleRix.CCustomPermissions Permissions) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAllowExtensionModule(global::EvmeVio.IAddon Addon, ref global::System.Boolean IsAllowed) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseShowParamEditorHelpTopic(global::System.String Category, global::System.String SubCategory) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestDemoDatabase(ref global::System.String Filename, global::System.Boolean Create, global::System.Boolean Silent) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAutoTasksChanged() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAutoTasksStatus(global::System.String Status) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAllowUserMaintenance(ref global::System.Boolean IsAllowed) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAllowAutoTasksManager(ref global::System.Boolean IsAllowed) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseDisplayCustomFieldsWizard(global::System.Object SkipFormSelection) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseDisplayCustomReportsWizard(global::System.Object SkipFormSelection) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseLogCommitAuditInfo(global::RalleRix.CommitAuditReason CommitAuditReason, global::EvmeVio.ISection Section, global::EvmeVio.IMember Member) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestActiveFormHwnd(ref global::System.Int32 ActiveFormHwnd) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseShowHelpTopic(global::RalleRix.HelpTopicType HelpTopic) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseShowUsersMaintenanceHelp() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseCanDeletePhysicalField(global::EvmeVio.ISection Section, global::EvmeVio.IMember Member, ref global::System.Boolean Result) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAllowExtensionModuleBuiltInDemo(ref global::System.Boolean Result) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseAllowExtensionModuleManager(ref global::System.Boolean Result) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseValidateApplicationRegistration(global::System.Boolean AllowDialog, ref global::System.Boolean Registered) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRunTranslator() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseLaunchAddFieldWizard(ref global::System.Object Parent, global::System.String Section) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestBusinessHelper(global::System.String Name, ref global::System.Object Helper) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseSendEmailAction(ref global::System.String Message, ref global::System.String MailFrom, ref global::System.String MailTo, ref global::System.String MailCC, ref global::System.String MailBCC, ref global::System.String Subject, ref global::System.String Attachments, ref global::System.Boolean HTML) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseDisplayNoInternetConnection(ref global::System.Boolean Result) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseGetExpirationDateFromGuid(global::System.String GUID, ref global::System.DateTime ExpirationDate) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseDisplayNoInternetConnectionPayGroup(ref global::System.Boolean Result) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestDesignerObjectCustomPermissions(global::System.String DesignerObjectID, ref global::RalleRix.CCustomPermissions Permissions) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseNewAlternateFormsInstalled(global::VBA.Collection FormsList) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseRequestSyncDataGroupingHelper(ref global::RalleRix.ISyncDataGroupingHelper Helper) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseBeforeCheckingDbLogicalPath(ref global::System.Boolean Cancel) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseBeforeShowReport(global::System.String ObjectID, global::System.String Criterias, global::System.Boolean PreviewReport, global::System.Boolean ShowPrintDialog, global::LormeVio.CProperties Properties, ref global::System.Boolean Cancel) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAppEvents.RaiseBeforeShowForm(global::System.String ObjectID, global::System.Boolean Modal, global::EvmeVio.FormOpenModeEnum OpenMode, global::System.String Criterias, global::System.Int32 LocatorID, global::EvmeVio.ISection Section, global::EvmeVio.DynaObjectType ObjectType, global::LormeVio.CProperties Properties, global::System.Object Parameters, ref global::System.Boolean Cancel) { throw new global::System.NotImplementedException(); }
        /// <summary>
        /// These interface events have empty add and remove accessors, so a handler attached
        /// through the interface is dropped and never called, where the core's class keeps it and
        /// calls it when the event is raised. Only the six events declared at the top of the class
        /// keep their handlers.
        /// </summary>
        event global::RalleRix.__CAppEvents_DisplayInfoEventHandler global::RalleRix.__CAppEvents_Event.DisplayInfo { add { } remove { } }
        event global::RalleRix.__CAppEvents_BeforeLicensesLoadEventHandler global::RalleRix.__CAppEvents_Event.BeforeLicensesLoad { add { } remove { } }
        event global::RalleRix.__CAppEvents_ShowFormEventHandler global::RalleRix.__CAppEvents_Event.ShowForm { add { } remove { } }
        event global::RalleRix.__CAppEvents_ShowFormDetailEventHandler global::RalleRix.__CAppEvents_Event.ShowFormDetail { add { } remove { } }
        event global::RalleRix.__CAppEvents_PrintReportEventHandler global::RalleRix.__CAppEvents_Event.PrintReport { add { } remove { } }
        event global::RalleRix.__CAppEvents_BeforeShowReportEventHandler global::RalleRix.__CAppEvents_Event.BeforeShowReport { add { } remove { } }
        event global::RalleRix.__CAppEvents_BeforeShowFormEventHandler global::RalleRix.__CAppEvents_Event.BeforeShowForm { add { } remove { } }
        event global::RalleRix.__CAppEvents_DataObjectLoadedEventHandler global::RalleRix.__CAppEvents_Event.DataObjectLoaded { add { } remove { } }
        event global::RalleRix.__CAppEvents_DataObjectChangedEventHandler global::RalleRix.__CAppEvents_Event.DataObjectChanged { add { } remove { } }
        event global::RalleRix.__CAppEvents_RefreshSectionCacheEventHandler global::RalleRix.__CAppEvents_Event.RefreshSectionCache { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestMainFormEventHandler global::RalleRix.__CAppEvents_Event.RequestMainForm { add { } remove { } }
        event global::RalleRix.__CAppEvents_DesignerObjectLoadedEventHandler global::RalleRix.__CAppEvents_Event.DesignerObjectLoaded { add { } remove { } }
        event global::RalleRix.__CAppEvents_ParameterSavedEventHandler global::RalleRix.__CAppEvents_Event.ParameterSaved { add { } remove { } }
        event global::RalleRix.__CAppEvents_AddWizardLicensesEventHandler global::RalleRix.__CAppEvents_Event.AddWizardLicenses { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowAutomaticBackupEventHandler global::RalleRix.__CAppEvents_Event.AllowAutomaticBackup { add { } remove { } }
        event global::RalleRix.__CAppEvents_ConvertDatabaseEventHandler global::RalleRix.__CAppEvents_Event.ConvertDatabase { add { } remove { } }
        event global::RalleRix.__CAppEvents_UnreadMessagesCountChangedEventHandler global::RalleRix.__CAppEvents_Event.UnreadMessagesCountChanged { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestCustomPermissionsEventHandler global::RalleRix.__CAppEvents_Event.RequestCustomPermissions { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestCustomPermissionCategoryEventHandler global::RalleRix.__CAppEvents_Event.RequestCustomPermissionCategory { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestCustomDefaultPermEventHandler global::RalleRix.__CAppEvents_Event.RequestCustomDefaultPerm { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestSystemCustomPermissionsEventHandler global::RalleRix.__CAppEvents_Event.RequestSystemCustomPermissions { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowExtensionModuleEventHandler global::RalleRix.__CAppEvents_Event.AllowExtensionModule { add { } remove { } }
        event global::RalleRix.__CAppEvents_ShowParamEditorHelpTopicEventHandler global::RalleRix.__CAppEvents_Event.ShowParamEditorHelpTopic { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestHelpFileNameEventHandler global::RalleRix.__CAppEvents_Event.RequestHelpFileName { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowFormsOpenModeParametersEventHandler global::RalleRix.__CAppEvents_Event.AllowFormsOpenModeParameters { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowSQLServerConnectionsEventHandler global::RalleRix.__CAppEvents_Event.AllowSQLServerConnections { add { } remove { } }
        event global::RalleRix.__CAppEvents_IsSettingValueAvailableEventHandler global::RalleRix.__CAppEvents_Event.IsSettingValueAvailable { add { } remove { } }
        event global::RalleRix.__CAppEvents_BeforeModulesLoadEventHandler global::RalleRix.__CAppEvents_Event.BeforeModulesLoad { add { } remove { } }
        event global::RalleRix.__CAppEvents_ModulesLoadedEventHandler global::RalleRix.__CAppEvents_Event.ModulesLoaded { add { } remove { } }
        event global::RalleRix.__CAppEvents_DashboardGenerationCompletedEventHandler global::RalleRix.__CAppEvents_Event.DashboardGenerationCompleted { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestDemoDatabaseEventHandler global::RalleRix.__CAppEvents_Event.RequestDemoDatabase { add { } remove { } }
        event global::RalleRix.__CAppEvents_AutoTasksChangedEventHandler global::RalleRix.__CAppEvents_Event.AutoTasksChanged { add { } remove { } }
        event global::RalleRix.__CAppEvents_AutoTasksStatusEventHandler global::RalleRix.__CAppEvents_Event.AutoTasksStatus { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestGlobalActionEventHandler global::RalleRix.__CAppEvents_Event.RequestGlobalAction { add { } remove { } }
        event global::RalleRix.__CAppEvents_WriteCommunicationDocumentEventHandler global::RalleRix.__CAppEvents_Event.WriteCommunicationDocument { add { } remove { } }
        event global::RalleRix.__CAppEvents_ReadCommunicationDocumentEventHandler global::RalleRix.__CAppEvents_Event.ReadCommunicationDocument { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowUserMaintenanceEventHandler global::RalleRix.__CAppEvents_Event.AllowUserMaintenance { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowAutoTasksManagerEventHandler global::RalleRix.__CAppEvents_Event.AllowAutoTasksManager { add { } remove { } }
        event global::RalleRix.__CAppEvents_DisplayCustomFieldsWizardEventHandler global::RalleRix.__CAppEvents_Event.DisplayCustomFieldsWizard { add { } remove { } }
        event global::RalleRix.__CAppEvents_DisplayCustomReportsWizardEventHandler global::RalleRix.__CAppEvents_Event.DisplayCustomReportsWizard { add { } remove { } }
        event global::RalleRix.__CAppEvents_LogCommitAuditInfoEventHandler global::RalleRix.__CAppEvents_Event.LogCommitAuditInfo { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestActiveFormHwndEventHandler global::RalleRix.__CAppEvents_Event.RequestActiveFormHwnd { add { } remove { } }
        event global::RalleRix.__CAppEvents_ShowHelpTopicEventHandler global::RalleRix.__CAppEvents_Event.ShowHelpTopic { add { } remove { } }
        event global::RalleRix.__CAppEvents_ShowUsersMaintenanceHelpEventHandler global::RalleRix.__CAppEvents_Event.ShowUsersMaintenanceHelp { add { } remove { } }
        event global::RalleRix.__CAppEvents_CanOpenDatabaseEventHandler global::RalleRix.__CAppEvents_Event.CanOpenDatabase { add { } remove { } }
        event global::RalleRix.__CAppEvents_CanDeletePhysicalFieldEventHandler global::RalleRix.__CAppEvents_Event.CanDeletePhysicalField { add { } remove { } }
        event global::RalleRix.__CAppEvents_AddControlLicensesEventHandler global::RalleRix.__CAppEvents_Event.AddControlLicenses { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler global::RalleRix.__CAppEvents_Event.AllowExtensionModuleBuiltInDemo { add { } remove { } }
        event global::RalleRix.__CAppEvents_AllowExtensionModuleManagerEventHandler global::RalleRix.__CAppEvents_Event.AllowExtensionModuleManager { add { } remove { } }
        event global::RalleRix.__CAppEvents_LanguageChangingEventHandler global::RalleRix.__CAppEvents_Event.LanguageChanging { add { } remove { } }
        event global::RalleRix.__CAppEvents_ResyncResourceManagerEventHandler global::RalleRix.__CAppEvents_Event.ResyncResourceManager { add { } remove { } }
        event global::RalleRix.__CAppEvents_ValidateApplicationRegistrationEventHandler global::RalleRix.__CAppEvents_Event.ValidateApplicationRegistration { add { } remove { } }
        event global::RalleRix.__CAppEvents_RunTranslatorEventHandler global::RalleRix.__CAppEvents_Event.RunTranslator { add { } remove { } }
        event global::RalleRix.__CAppEvents_LaunchAddFieldWizardEventHandler global::RalleRix.__CAppEvents_Event.LaunchAddFieldWizard { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestBusinessHelperEventHandler global::RalleRix.__CAppEvents_Event.RequestBusinessHelper { add { } remove { } }
        event global::RalleRix.__CAppEvents_SendEmailActionEventHandler global::RalleRix.__CAppEvents_Event.SendEmailAction { add { } remove { } }
        event global::RalleRix.__CAppEvents_DisplayNoInternetConnectionEventHandler global::RalleRix.__CAppEvents_Event.DisplayNoInternetConnection { add { } remove { } }
        event global::RalleRix.__CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler global::RalleRix.__CAppEvents_Event.DisplayNoInternetConnectionPayGroup { add { } remove { } }
        event global::RalleRix.__CAppEvents_GetExpirationDateFromGuidEventHandler global::RalleRix.__CAppEvents_Event.GetExpirationDateFromGuid { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestDesignerObjectHandlerEventHandler global::RalleRix.__CAppEvents_Event.RequestDesignerObjectHandler { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestDesignerObjectCustomPermissionsEventHandler global::RalleRix.__CAppEvents_Event.RequestDesignerObjectCustomPermissions { add { } remove { } }
        event global::RalleRix.__CAppEvents_NewAlternateFormsInstalledEventHandler global::RalleRix.__CAppEvents_Event.NewAlternateFormsInstalled { add { } remove { } }
        event global::RalleRix.__CAppEvents_RequestSyncDataGroupingHelperEventHandler global::RalleRix.__CAppEvents_Event.RequestSyncDataGroupingHelper { add { } remove { } }
        event global::RalleRix.__CAppEvents_BeforeCheckingDbLogicalPathEventHandler global::RalleRix.__CAppEvents_Event.BeforeCheckingDbLogicalPath { add { } remove { } }
        #endregion
    }
}
