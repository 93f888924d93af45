/*
 * Declares a COM-imported class with no managed bodies: the runtime sends each method call and
 * each event subscription through COM to the class registered under the GUID on the type. Callers
 * use the Raise methods to send a named notification or request, and the class also exposes events
 * of the same names. Many Raise methods pass ref parameters marshaled in both directions. A
 * handler on the COM side can fill in or overwrite a flag, a string, a permission list or a helper
 * object, and the caller reads it after the call returns. No state lives in managed code here, and
 * calls need no particular order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
	/// <summary>
	/// With ComImport and this Guid, new CAppEventsClass() activates the registered COM class
	/// instead of running a managed constructor. ClassInterfaceType.None means no class interface
	/// is generated, so late-bound callers reach members only through the three interfaces listed.
	/// ComSourceInterfaces names __CAppEvents as the outgoing interface, whose events surface
	/// through __CAppEvents_Event. Its string is a list of interface names ended by a null
	/// character, which is why it carries the trailing \0. FCanCreate records that the type library
	/// allows creating instances.
	/// </summary>
	[Guid("A96EF5D2-1C2F-4946-B601-DACF84DF7483"), ComSourceInterfaces("RalleRix.__CAppEvents\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport]
	public class CAppEventsClass : _CAppEvents, CAppEvents, __CAppEvents_Event
	{
		// Methods

        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseRequestCustomPermissionCategory([In][MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Category);
        /// <summary>
        /// DesignerObjectHandler is marshaled as an IDispatch pointer in both directions, so the
        /// caller reads back whatever object the call leaves in it and reaches that object's
        /// members late bound.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern void RaiseRequestDesignerObjectHandler([In][MarshalAs(UnmanagedType.BStr)] string DesignerObjectTemplateID, [In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object DesignerObjectHandler);
        /// <summary>
        /// Message goes across as a BSTR and nothing comes back, so as far as this signature shows,
        /// this call is one-way.
        /// </summary>
        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseDisplayInfo([In][MarshalAs(UnmanagedType.BStr)] string Message);
        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseConfigurationFileLoaded();
        [DispId(0x60030004)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseLicensesLoaded();
        /// <summary>
        /// This method and the two above carry no data either way. Late-bound callers use the
        /// DispId value as the member's dispatch identifier, so it must keep matching the type
        /// library or IDispatch calls would reach a different member.
        /// </summary>
        [DispId(0x60030005)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseBeforeLicensesLoad();
        [DispId(0x60030006)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseTerminate();
        /// <summary>
        /// Only ObjectID is required, and C# callers may omit the rest. A call with just an
        /// ObjectID passes Modal false, OpenMode fomDefault, LocatorID 0 and ObjectType dotForm.
        /// OpenMode, EventProcessed and Success are ref in and out. C# lets callers omit ref
        /// arguments on COM-imported methods like this one, supplying a temporary whose returned
        /// value is dropped. Parameters is marshaled as a VARIANT.
        /// </summary>
        [DispId(0x60030007)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseShowForm([In][MarshalAs(UnmanagedType.BStr)] string ObjectID, [In][Optional, DefaultParameterValue(false)] bool Modal, [In][Out][Optional, DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)] ref EvmeVio.FormOpenModeEnum OpenMode, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Criterias, [In][Optional, DefaultParameterValue(0)] int LocatorID, [In][Optional][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][Optional, DefaultParameterValue(EvmeVio.DynaObjectType.dotForm)] EvmeVio.DynaObjectType ObjectType, [In][Optional][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In][Optional] bool UpdateUsageData, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Parameters, [In][Out][Optional] ref bool EventProcessed, [In][Out][Optional] ref bool Success);
        /// <summary>
        /// Unlike RaiseShowForm, every argument here is required and there is no open mode. Only
        /// EventProcessed and Success come back to the caller.
        /// </summary>
        [DispId(0x60030008)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseShowFormDetail([In][MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] bool Modal, [In][MarshalAs(UnmanagedType.BStr)] string Criterias, [In][Out] ref bool EventProcessed, [In][Out] ref bool Success);
        /// <summary>
        /// Omitting the optional arguments passes PreviewReport true and ShowPrintDialog true.
        /// Properties is ref, so after the call the caller may hold a different properties object
        /// than the one it passed.
        /// </summary>
        [DispId(0x60030009)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaisePrintReport([In][MarshalAs(UnmanagedType.BStr)] string ReportID, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Criterias, [In][Optional, DefaultParameterValue(true)] bool PreviewReport, [In][Optional, DefaultParameterValue(true)] bool ShowPrintDialog, [In][Optional] bool UpdateUsageData, [In][Out][Optional] ref bool EventProcessed, [In][Out][Optional] ref bool Success, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties);
        /// <summary>
        /// Reason is passed as a DataObjectChangedReason value. DataSet and RowID may be omitted,
        /// and an omitted RowID goes across as 0, the default of int.
        /// </summary>
        [DispId(0x6003000a)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseDataObjectChanged([In][MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In][MarshalAs(UnmanagedType.BStr)] string SourceFormID, [In] DataObjectChangedReason Reason, [In][Optional][MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet, [In][Optional] int RowID);
        /// <summary>
        /// Value is a ref interface pointer, so the call can hand back a different Licenses object
        /// than the one passed in.
        /// </summary>
        [DispId(0x6003000f)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseAddWizardLicenses([In][Out][MarshalAs(UnmanagedType.Interface)] ref VBRUN.Licenses Value);
        /// <summary>
        /// Section goes in as a BSTR key, while Permissions travels both ways.
        /// RaiseRequestSystemCustomPermissions and RaiseRequestDesignerObjectCustomPermissions use
        /// the same ref CCustomPermissions slot.
        /// </summary>
        [DispId(0x60030013)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseRequestCustomPermissions([In][MarshalAs(UnmanagedType.BStr)] string Section, [In][Out][MarshalAs(UnmanagedType.Interface)] ref CCustomPermissions Permissions);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030014)]
        public virtual extern void RaiseRequestCustomDefaultPerm([In][Out][MarshalAs(UnmanagedType.Interface)] ref CCustomDefaultPerms Permissions);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030015)]
        public virtual extern void RaiseRequestSystemCustomPermissions([In][Out][MarshalAs(UnmanagedType.Interface)] ref CCustomPermissions Permissions);
        /// <summary>
        /// IsAllowed is in and out. Its value at the call goes in, the call may overwrite it, and
        /// the caller reads the final value. If nothing changes it, the caller's initial value
        /// decides the result. The other Allow methods follow the same pattern.
        /// </summary>
        [DispId(0x60030016)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseAllowExtensionModule([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In][Out] ref bool IsAllowed);
        [DispId(0x60030017)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseShowParamEditorHelpTopic([In][MarshalAs(UnmanagedType.BStr)] string Category, [In][MarshalAs(UnmanagedType.BStr)] string SubCategory);
        /// <summary>
        /// Create and Silent use C# default values rather than the Optional attribute, so a call
        /// with only Filename passes Create true and Silent false. Filename is a ref BSTR that the
        /// call can replace.
        /// </summary>
        [DispId(0x6003001f)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseRequestDemoDatabase([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Filename, [In] bool Create = true, [In] bool Silent = false);
        [DispId(0x60030020)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseAutoTasksChanged();
        /// <summary>
        /// Status is only sent and never returned. RaiseAutoTasksChanged above sends no data at
        /// all.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030021)]
        public virtual extern void RaiseAutoTasksStatus([In][MarshalAs(UnmanagedType.BStr)] string Status);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030025)]
        public virtual extern void RaiseAllowUserMaintenance([In][Out] ref bool IsAllowed);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030026)]
        public virtual extern void RaiseAllowAutoTasksManager([In][Out] ref bool IsAllowed);
        /// <summary>
        /// SkipFormSelection is typed object and marshaled as a VARIANT rather than a bool, so any
        /// value a VARIANT can hold is accepted. RaiseDisplayCustomReportsWizard below takes it the
        /// same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030027)]
        public virtual extern void RaiseDisplayCustomFieldsWizard([In][MarshalAs(UnmanagedType.Struct)] object SkipFormSelection);
        [DispId(0x60030028)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseDisplayCustomReportsWizard([In][MarshalAs(UnmanagedType.Struct)] object SkipFormSelection);
        /// <summary>
        /// All three arguments go in only. Section and Member travel as interface pointers, and
        /// CommitAuditReason travels as its enum value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030029)]
        public virtual extern void RaiseLogCommitAuditInfo([In] CommitAuditReason CommitAuditReason, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        /// <summary>
        /// ActiveFormHwnd is a ref int that the call may fill in. If the call leaves it unchanged,
        /// the caller sees its own initial value.
        /// </summary>
        [DispId(0x6003002a)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseRequestActiveFormHwnd([In][Out] ref int ActiveFormHwnd);
        [DispId(0x6003002b)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseShowHelpTopic([In] HelpTopicType HelpTopic);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003002c)]
        public virtual extern void RaiseShowUsersMaintenanceHelp();
        /// <summary>
        /// Section and Member go in only and identify the field, while Result is the one value read
        /// back after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003002e)]
        public virtual extern void RaiseCanDeletePhysicalField([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In][Out] ref bool Result);
        [DispId(0x60030030)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseAllowExtensionModuleBuiltInDemo([In][Out] ref bool Result);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030031)]
        public virtual extern void RaiseAllowExtensionModuleManager([In][Out] ref bool Result);
        [DispId(0x60030036)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseDelegateLanguageChange();
        /// <summary>
        /// AllowDialog goes in only and Registered is read back. As with the Allow methods, the
        /// caller's initial Registered value stands when the call leaves it unchanged.
        /// </summary>
        [DispId(0x60030037)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseValidateApplicationRegistration([In] bool AllowDialog, [In][Out] ref bool Registered);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030038)]
        public virtual extern void RaiseRunTranslator();
        /// <summary>
        /// Parent is a ref IDispatch while Section is a plain input BSTR, so the call can replace
        /// the parent object the caller holds.
        /// </summary>
        [DispId(0x60030039)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseLaunchAddFieldWizard([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object Parent, [In][MarshalAs(UnmanagedType.BStr)] string Section);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003003a)]
        public virtual extern void RaiseRequestBusinessHelper([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object Helper);
        /// <summary>
        /// Every argument, HTML included, is ref in both directions, so the call can rewrite any
        /// part of the message. The caller must read all eight values back rather than reuse its
        /// own copies.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003003b)]
        public virtual extern void RaiseSendEmailAction([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Message, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string MailFrom, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string MailTo, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string MailCC, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string MailBCC, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Subject, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string Attachments, [In][Out] ref bool HTML);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003003c)]
        public virtual extern void RaiseDisplayNoInternetConnection([In][Out] ref bool Result);
        /// <summary>
        /// GUID goes in as a BSTR string, not a Guid value. ExpirationDate crosses COM as an
        /// automation DATE and is read back by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003003d)]
        public virtual extern void RaiseGetExpirationDateFromGuid([In][MarshalAs(UnmanagedType.BStr)] string GUID, [In][Out] ref DateTime ExpirationDate);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003003e)]
        public virtual extern void RaiseDisplayNoInternetConnectionPayGroup([In][Out] ref bool Result);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003003f)]
        public virtual extern void RaiseRequestDesignerObjectCustomPermissions([In][MarshalAs(UnmanagedType.BStr)] string DesignerObjectID, [In][Out][MarshalAs(UnmanagedType.Interface)] ref CCustomPermissions Permissions);
        [DispId(0x60030040)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseNewAlternateFormsInstalled([In][MarshalAs(UnmanagedType.Interface)] VBA.Collection FormsList);
        /// <summary>
        /// Helper is ref, so the caller gets back whichever ISyncDataGroupingHelper the call leaves
        /// there.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030041)]
        public virtual extern void RaiseRequestSyncDataGroupingHelper([In][Out][MarshalAs(UnmanagedType.Interface)] ref ISyncDataGroupingHelper Helper);
        /// <summary>
        /// Cancel goes in with the caller's value and is read back. It is the only value that
        /// returns, as in the two Before methods below.
        /// </summary>
        [DispId(0x60030042)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseBeforeCheckingDbLogicalPath([In][Out] ref bool Cancel);
        /// <summary>
        /// Takes the same report arguments as RaisePrintReport, without UpdateUsageData,
        /// EventProcessed or Success. Properties is passed by value rather than by ref, so only
        /// Cancel comes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030043)]
        public virtual extern void RaiseBeforeShowReport([In][MarshalAs(UnmanagedType.BStr)] string ObjectID, [In][MarshalAs(UnmanagedType.BStr)] string Criterias, [In] bool PreviewReport, [In] bool ShowPrintDialog, [In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In][Out] ref bool Cancel);
        /// <summary>
        /// Compared with RaiseShowForm, every argument here is required and input only except
        /// Cancel. OpenMode is passed by value, so nothing the call does can change the caller's
        /// open mode.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030044)]
        public virtual extern void RaiseBeforeShowForm([In][MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] bool Modal, [In] EvmeVio.FormOpenModeEnum OpenMode, [In][MarshalAs(UnmanagedType.BStr)] string Criterias, [In] int LocatorID, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] EvmeVio.DynaObjectType ObjectType, [In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In][MarshalAs(UnmanagedType.Struct)] object Parameters, [In][Out] ref bool Cancel);
        /// <summary>
        /// The events are virtual and extern, so their add and remove accessors have no managed
        /// bodies and subscribing goes through the runtime's COM support. Each delegate type is
        /// named after the __CAppEvents member it carries.
        /// </summary>
        public virtual extern event __CAppEvents_DisplayInfoEventHandler DisplayInfo;
        public virtual extern event __CAppEvents_ConfigurationFileLoadedEventHandler ConfigurationFileLoaded;
        public virtual extern event __CAppEvents_BeforeLicensesLoadEventHandler BeforeLicensesLoad;
        public virtual extern event __CAppEvents_LicensesLoadedEventHandler LicensesLoaded;
        public virtual extern event __CAppEvents_TerminateEventHandler Terminate;
        public virtual extern event __CAppEvents_ShowFormEventHandler ShowForm;
        public virtual extern event __CAppEvents_ShowFormDetailEventHandler ShowFormDetail;
        public virtual extern event __CAppEvents_PrintReportEventHandler PrintReport;
        public virtual extern event __CAppEvents_BeforeShowReportEventHandler BeforeShowReport;
        public virtual extern event __CAppEvents_BeforeShowFormEventHandler BeforeShowForm;
        /// <summary>
        /// DataObjectLoaded, RefreshSectionCache, RequestMainForm and the other events down to
        /// ParameterSaved have no matching Raise method in this class.
        /// </summary>
        public virtual extern event __CAppEvents_DataObjectLoadedEventHandler DataObjectLoaded;
        public virtual extern event __CAppEvents_DataObjectChangedEventHandler DataObjectChanged;
        public virtual extern event __CAppEvents_RefreshSectionCacheEventHandler RefreshSectionCache;
        public virtual extern event __CAppEvents_RequestMainFormEventHandler RequestMainForm;
        public virtual extern event __CAppEvents_DesignerObjectLoadedEventHandler DesignerObjectLoaded;
        public virtual extern event __CAppEvents_ParameterSavedEventHandler ParameterSaved;
        public virtual extern event __CAppEvents_AddWizardLicensesEventHandler AddWizardLicenses;
        public virtual extern event __CAppEvents_AllowAutomaticBackupEventHandler AllowAutomaticBackup;
        public virtual extern event __CAppEvents_ConvertDatabaseEventHandler ConvertDatabase;
        public virtual extern event __CAppEvents_UnreadMessagesCountChangedEventHandler UnreadMessagesCountChanged;
        public virtual extern event __CAppEvents_RequestCustomPermissionsEventHandler RequestCustomPermissions;
        public virtual extern event __CAppEvents_RequestCustomPermissionCategoryEventHandler RequestCustomPermissionCategory;
        public virtual extern event __CAppEvents_RequestCustomDefaultPermEventHandler RequestCustomDefaultPerm;
        public virtual extern event __CAppEvents_RequestSystemCustomPermissionsEventHandler RequestSystemCustomPermissions;
        public virtual extern event __CAppEvents_AllowExtensionModuleEventHandler AllowExtensionModule;
        public virtual extern event __CAppEvents_ShowParamEditorHelpTopicEventHandler ShowParamEditorHelpTopic;
        public virtual extern event __CAppEvents_RequestHelpFileNameEventHandler RequestHelpFileName;
        public virtual extern event __CAppEvents_AllowFormsOpenModeParametersEventHandler AllowFormsOpenModeParameters;
        public virtual extern event __CAppEvents_AllowSQLServerConnectionsEventHandler AllowSQLServerConnections;
        public virtual extern event __CAppEvents_IsSettingValueAvailableEventHandler IsSettingValueAvailable;
        public virtual extern event __CAppEvents_BeforeModulesLoadEventHandler BeforeModulesLoad;
        public virtual extern event __CAppEvents_ModulesLoadedEventHandler ModulesLoaded;
        public virtual extern event __CAppEvents_DashboardGenerationCompletedEventHandler DashboardGenerationCompleted;
        public virtual extern event __CAppEvents_RequestDemoDatabaseEventHandler RequestDemoDatabase;
        public virtual extern event __CAppEvents_AutoTasksChangedEventHandler AutoTasksChanged;
        public virtual extern event __CAppEvents_AutoTasksStatusEventHandler AutoTasksStatus;
        public virtual extern event __CAppEvents_RequestGlobalActionEventHandler RequestGlobalAction;
        public virtual extern event __CAppEvents_WriteCommunicationDocumentEventHandler WriteCommunicationDocument;
        public virtual extern event __CAppEvents_ReadCommunicationDocumentEventHandler ReadCommunicationDocument;
        public virtual extern event __CAppEvents_AllowUserMaintenanceEventHandler AllowUserMaintenance;
        public virtual extern event __CAppEvents_AllowAutoTasksManagerEventHandler AllowAutoTasksManager;
        public virtual extern event __CAppEvents_DisplayCustomFieldsWizardEventHandler DisplayCustomFieldsWizard;
        public virtual extern event __CAppEvents_DisplayCustomReportsWizardEventHandler DisplayCustomReportsWizard;
        public virtual extern event __CAppEvents_LogCommitAuditInfoEventHandler LogCommitAuditInfo;
        public virtual extern event __CAppEvents_RequestActiveFormHwndEventHandler RequestActiveFormHwnd;
        public virtual extern event __CAppEvents_ShowHelpTopicEventHandler ShowHelpTopic;
        public virtual extern event __CAppEvents_ShowUsersMaintenanceHelpEventHandler ShowUsersMaintenanceHelp;
        public virtual extern event __CAppEvents_CanOpenDatabaseEventHandler CanOpenDatabase;
        public virtual extern event __CAppEvents_CanDeletePhysicalFieldEventHandler CanDeletePhysicalField;
        public virtual extern event __CAppEvents_AddControlLicensesEventHandler AddControlLicenses;
        public virtual extern event __CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler AllowExtensionModuleBuiltInDemo;
        public virtual extern event __CAppEvents_AllowExtensionModuleManagerEventHandler AllowExtensionModuleManager;
        /// <summary>
        /// BeforeLanguageChanged, LanguageChanging and AfterLanguageChanged have no Raise method in
        /// this class. Among the language events, only DelegateLanguageChange has one,
        /// RaiseDelegateLanguageChange.
        /// </summary>
        public virtual extern event __CAppEvents_BeforeLanguageChangedEventHandler BeforeLanguageChanged;
        public virtual extern event __CAppEvents_LanguageChangingEventHandler LanguageChanging;
        public virtual extern event __CAppEvents_AfterLanguageChangedEventHandler AfterLanguageChanged;
        public virtual extern event __CAppEvents_DelegateLanguageChangeEventHandler DelegateLanguageChange;
        public virtual extern event __CAppEvents_ResyncResourceManagerEventHandler ResyncResourceManager;
        public virtual extern event __CAppEvents_ValidateApplicationRegistrationEventHandler ValidateApplicationRegistration;
        public virtual extern event __CAppEvents_RunTranslatorEventHandler RunTranslator;
        public virtual extern event __CAppEvents_LaunchAddFieldWizardEventHandler LaunchAddFieldWizard;
        public virtual extern event __CAppEvents_RequestBusinessHelperEventHandler RequestBusinessHelper;
        public virtual extern event __CAppEvents_SendEmailActionEventHandler SendEmailAction;
        public virtual extern event __CAppEvents_DisplayNoInternetConnectionEventHandler DisplayNoInternetConnection;
        public virtual extern event __CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler DisplayNoInternetConnectionPayGroup;
        public virtual extern event __CAppEvents_GetExpirationDateFromGuidEventHandler GetExpirationDateFromGuid;
        public virtual extern event __CAppEvents_RequestDesignerObjectHandlerEventHandler RequestDesignerObjectHandler;
        public virtual extern event __CAppEvents_RequestDesignerObjectCustomPermissionsEventHandler RequestDesignerObjectCustomPermissions;
        public virtual extern event __CAppEvents_NewAlternateFormsInstalledEventHandler NewAlternateFormsInstalled;
        public virtual extern event __CAppEvents_RequestSyncDataGroupingHelperEventHandler RequestSyncDataGroupingHelper;
        /// <summary>
        /// Matches RaiseBeforeCheckingDbLogicalPath, just as BeforeShowReport and BeforeShowForm
        /// above match their Raise methods. Events such as CanOpenDatabase and AddControlLicenses
        /// have no Raise method here.
        /// </summary>
        public virtual extern event __CAppEvents_BeforeCheckingDbLogicalPathEventHandler BeforeCheckingDbLogicalPath;
	}

}
