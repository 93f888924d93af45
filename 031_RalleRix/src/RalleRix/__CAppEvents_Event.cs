/*
 * Exposes the COM source interface __CAppEvents as 70 managed events. The ComEventInterface
 * attribute names an event provider class, and the runtime routes adding and removing handlers
 * through that class to hook them to the COM object's events. Many handler delegates take ref
 * arguments, which are how a subscriber answers: cancel flags, processed and success flags, or
 * objects and strings it fills in.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.Win32;
using System.Security.Permissions;
using System.Data;

namespace RalleRix
{
    /// <summary>
    /// FHidden keeps this interface out of type-library browsing, and ComVisible(false) keeps it
    /// from being exported to COM.
    /// </summary>
    [ComEventInterface(typeof(__CAppEvents), typeof(__CAppEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CAppEvents_Event
    {
        event __CAppEvents_DisplayInfoEventHandler DisplayInfo;
        event __CAppEvents_ConfigurationFileLoadedEventHandler ConfigurationFileLoaded;
        event __CAppEvents_BeforeLicensesLoadEventHandler BeforeLicensesLoad;
        event __CAppEvents_LicensesLoadedEventHandler LicensesLoaded;
        event __CAppEvents_TerminateEventHandler Terminate;
        /// <summary>
        /// ShowForm shares ObjectID, Modal, OpenMode, Criterias, LocatorID and Properties with
        /// BeforeShowForm. Its handlers also get UpdateUsageData and reply through EventProcessed
        /// and Success instead of Cancel.
        /// </summary>
        event __CAppEvents_ShowFormEventHandler ShowForm;
        /// <summary>
        /// ShowFormDetail is a narrower variant: only ObjectID, Modal and Criterias come in, and
        /// the same EventProcessed and Success pair goes back.
        /// </summary>
        event __CAppEvents_ShowFormDetailEventHandler ShowFormDetail;
        /// <summary>
        /// PrintReport takes the same report inputs as BeforeShowReport plus UpdateUsageData, and
        /// answers through EventProcessed and Success rather than Cancel.
        /// </summary>
        event __CAppEvents_PrintReportEventHandler PrintReport;
        event __CAppEvents_BeforeShowReportEventHandler BeforeShowReport;
        /// <summary>
        /// BeforeShowForm also receives the section and object type, which ShowForm does not get.
        /// </summary>
        event __CAppEvents_BeforeShowFormEventHandler BeforeShowForm;
        event __CAppEvents_DataObjectLoadedEventHandler DataObjectLoaded;
        /// <summary>
        /// DataObjectChanged and RefreshSectionCache use identical parameter lists, so one handler
        /// method can be bound to both.
        /// </summary>
        event __CAppEvents_DataObjectChangedEventHandler DataObjectChanged;
        event __CAppEvents_RefreshSectionCacheEventHandler RefreshSectionCache;
        event __CAppEvents_RequestMainFormEventHandler RequestMainForm;
        event __CAppEvents_DesignerObjectLoadedEventHandler DesignerObjectLoaded;
        event __CAppEvents_ParameterSavedEventHandler ParameterSaved;
        /// <summary>
        /// AddWizardLicenses and AddControlLicenses both pass a VBRUN.Licenses by reference for the
        /// handler to change.
        /// </summary>
        event __CAppEvents_AddWizardLicensesEventHandler AddWizardLicenses;
        event __CAppEvents_AllowAutomaticBackupEventHandler AllowAutomaticBackup;
        event __CAppEvents_ConvertDatabaseEventHandler ConvertDatabase;
        event __CAppEvents_UnreadMessagesCountChangedEventHandler UnreadMessagesCountChanged;
        /// <summary>
        /// RequestCustomPermissions, RequestDesignerObjectCustomPermissions and
        /// RequestSystemCustomPermissions all pass a CCustomPermissions by reference. The first two
        /// also pass a string key: a section name or a designer object ID.
        /// </summary>
        event __CAppEvents_RequestCustomPermissionsEventHandler RequestCustomPermissions;
        /// <summary>
        /// The handler writes a category string back for the given permission GUID.
        /// </summary>
        event __CAppEvents_RequestCustomPermissionCategoryEventHandler RequestCustomPermissionCategory;
        event __CAppEvents_RequestCustomDefaultPermEventHandler RequestCustomDefaultPerm;
        event __CAppEvents_RequestSystemCustomPermissionsEventHandler RequestSystemCustomPermissions;
        event __CAppEvents_AllowExtensionModuleEventHandler AllowExtensionModule;
        event __CAppEvents_ShowParamEditorHelpTopicEventHandler ShowParamEditorHelpTopic;
        event __CAppEvents_RequestHelpFileNameEventHandler RequestHelpFileName;
        event __CAppEvents_AllowFormsOpenModeParametersEventHandler AllowFormsOpenModeParameters;
        event __CAppEvents_AllowSQLServerConnectionsEventHandler AllowSQLServerConnections;
        /// <summary>
        /// Subscribers get a DalbeDor setting and a variant value, and answer through IsAvailable.
        /// </summary>
        event __CAppEvents_IsSettingValueAvailableEventHandler IsSettingValueAvailable;
        event __CAppEvents_BeforeModulesLoadEventHandler BeforeModulesLoad;
        event __CAppEvents_ModulesLoadedEventHandler ModulesLoaded;
        event __CAppEvents_DashboardGenerationCompletedEventHandler DashboardGenerationCompleted;
        /// <summary>
        /// Filename is in and out, so the handler can supply or change the path; Create and Silent
        /// are inputs.
        /// </summary>
        event __CAppEvents_RequestDemoDatabaseEventHandler RequestDemoDatabase;
        event __CAppEvents_AutoTasksChangedEventHandler AutoTasksChanged;
        event __CAppEvents_AutoTasksStatusEventHandler AutoTasksStatus;
        event __CAppEvents_RequestGlobalActionEventHandler RequestGlobalAction;
        event __CAppEvents_WriteCommunicationDocumentEventHandler WriteCommunicationDocument;
        event __CAppEvents_ReadCommunicationDocumentEventHandler ReadCommunicationDocument;
        event __CAppEvents_AllowUserMaintenanceEventHandler AllowUserMaintenance;
        event __CAppEvents_AllowAutoTasksManagerEventHandler AllowAutoTasksManager;
        event __CAppEvents_DisplayCustomFieldsWizardEventHandler DisplayCustomFieldsWizard;
        event __CAppEvents_DisplayCustomReportsWizardEventHandler DisplayCustomReportsWizard;
        event __CAppEvents_LogCommitAuditInfoEventHandler LogCommitAuditInfo;
        event __CAppEvents_RequestActiveFormHwndEventHandler RequestActiveFormHwnd;
        event __CAppEvents_ShowHelpTopicEventHandler ShowHelpTopic;
        event __CAppEvents_ShowUsersMaintenanceHelpEventHandler ShowUsersMaintenanceHelp;
        event __CAppEvents_CanOpenDatabaseEventHandler CanOpenDatabase;
        event __CAppEvents_CanDeletePhysicalFieldEventHandler CanDeletePhysicalField;
        event __CAppEvents_AddControlLicensesEventHandler AddControlLicenses;
        event __CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler AllowExtensionModuleBuiltInDemo;
        event __CAppEvents_AllowExtensionModuleManagerEventHandler AllowExtensionModuleManager;
        event __CAppEvents_BeforeLanguageChangedEventHandler BeforeLanguageChanged;
        event __CAppEvents_LanguageChangingEventHandler LanguageChanging;
        event __CAppEvents_AfterLanguageChangedEventHandler AfterLanguageChanged;
        event __CAppEvents_DelegateLanguageChangeEventHandler DelegateLanguageChange;
        event __CAppEvents_ResyncResourceManagerEventHandler ResyncResourceManager;
        event __CAppEvents_ValidateApplicationRegistrationEventHandler ValidateApplicationRegistration;
        event __CAppEvents_RunTranslatorEventHandler RunTranslator;
        event __CAppEvents_LaunchAddFieldWizardEventHandler LaunchAddFieldWizard;
        /// <summary>
        /// RequestBusinessHelper, RequestMainForm, RequestDesignerObjectHandler and
        /// LaunchAddFieldWizard pass an IDispatch object by reference, so whatever a handler stores
        /// there is late-bound.
        /// </summary>
        event __CAppEvents_RequestBusinessHelperEventHandler RequestBusinessHelper;
        /// <summary>
        /// Every mail field, including the HTML flag, is by reference, so a handler can rewrite any
        /// part of the message and the caller sees the change.
        /// </summary>
        event __CAppEvents_SendEmailActionEventHandler SendEmailAction;
        event __CAppEvents_DisplayNoInternetConnectionEventHandler DisplayNoInternetConnection;
        event __CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler DisplayNoInternetConnectionPayGroup;
        event __CAppEvents_GetExpirationDateFromGuidEventHandler GetExpirationDateFromGuid;
        event __CAppEvents_RequestDesignerObjectHandlerEventHandler RequestDesignerObjectHandler;
        event __CAppEvents_RequestDesignerObjectCustomPermissionsEventHandler RequestDesignerObjectCustomPermissions;
        event __CAppEvents_NewAlternateFormsInstalledEventHandler NewAlternateFormsInstalled;
        /// <summary>
        /// The handler supplies an ISyncDataGroupingHelper through its ref argument.
        /// </summary>
        event __CAppEvents_RequestSyncDataGroupingHelperEventHandler RequestSyncDataGroupingHelper;
        event __CAppEvents_BeforeCheckingDbLogicalPathEventHandler BeforeCheckingDbLogicalPath;
    }
}
