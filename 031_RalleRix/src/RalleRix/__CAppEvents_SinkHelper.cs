/*
 * Adapts calls on the __CAppEvents interface to plain .NET delegates: each interface method checks
 * one public delegate field of the same name and, if that field is set, invokes it with the same
 * arguments; otherwise it returns without doing anything. Subscribers attach behaviour by
 * assigning or combining delegates into those fields, and apart from the integer m_dwCookie, which
 * starts at zero, the class keeps no other state. Parameters declared ref are passed through by
 * reference, so whatever a handler writes into them is what the caller sees after the method
 * returns; with no handler they come back exactly as passed. No method orders or gates the others,
 * and each is an independent forward.
 */
namespace RalleRix
{


	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// ClassInterfaceType.None stops COM interop from generating a class interface, so COM clients
	/// reach this object only through the interfaces it implements, here __CAppEvents. FHidden
	/// marks the type as hidden in a type library so that browsers do not list it.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __CAppEvents_SinkHelper : __CAppEvents
	{
		/// <summary>
		/// Every m_...Delegate field is public and starts null. A field may hold a multicast
		/// delegate; invoking it then runs each attached handler in order, and for ref parameters
		/// each handler sees the value the previous one left. An exception thrown by any handler
		/// propagates out of the matching interface method to its caller.
		/// </summary>
		public __CAppEvents_GetExpirationDateFromGuidEventHandler m_GetExpirationDateFromGuidDelegate;

		public __CAppEvents_RequestDesignerObjectHandlerEventHandler m_RequestDesignerObjectHandlerDelegate;

		public __CAppEvents_RequestDesignerObjectCustomPermissionsEventHandler m_RequestDesignerObjectCustomPermissionsDelegate;

		public __CAppEvents_NewAlternateFormsInstalledEventHandler m_NewAlternateFormsInstalledDelegate;

		public __CAppEvents_RequestSyncDataGroupingHelperEventHandler m_RequestSyncDataGroupingHelperDelegate;

		public __CAppEvents_BeforeCheckingDbLogicalPathEventHandler m_BeforeCheckingDbLogicalPathDelegate;

		public __CAppEvents_DashboardGenerationCompletedEventHandler m_DashboardGenerationCompletedDelegate;

		public __CAppEvents_RequestDemoDatabaseEventHandler m_RequestDemoDatabaseDelegate;

		public __CAppEvents_AutoTasksChangedEventHandler m_AutoTasksChangedDelegate;

		public __CAppEvents_AutoTasksStatusEventHandler m_AutoTasksStatusDelegate;

		public __CAppEvents_RequestGlobalActionEventHandler m_RequestGlobalActionDelegate;

		public __CAppEvents_WriteCommunicationDocumentEventHandler m_WriteCommunicationDocumentDelegate;

		public __CAppEvents_ReadCommunicationDocumentEventHandler m_ReadCommunicationDocumentDelegate;

		public __CAppEvents_AllowUserMaintenanceEventHandler m_AllowUserMaintenanceDelegate;

		public __CAppEvents_AllowAutoTasksManagerEventHandler m_AllowAutoTasksManagerDelegate;

		public __CAppEvents_DisplayCustomFieldsWizardEventHandler m_DisplayCustomFieldsWizardDelegate;

		public __CAppEvents_DisplayCustomReportsWizardEventHandler m_DisplayCustomReportsWizardDelegate;

		public __CAppEvents_LogCommitAuditInfoEventHandler m_LogCommitAuditInfoDelegate;

		public __CAppEvents_RequestActiveFormHwndEventHandler m_RequestActiveFormHwndDelegate;

		public __CAppEvents_ShowHelpTopicEventHandler m_ShowHelpTopicDelegate;

		public __CAppEvents_ShowUsersMaintenanceHelpEventHandler m_ShowUsersMaintenanceHelpDelegate;

		public __CAppEvents_CanOpenDatabaseEventHandler m_CanOpenDatabaseDelegate;

		public __CAppEvents_CanDeletePhysicalFieldEventHandler m_CanDeletePhysicalFieldDelegate;

		public __CAppEvents_AddControlLicensesEventHandler m_AddControlLicensesDelegate;

		public __CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler m_AllowExtensionModuleBuiltInDemoDelegate;

		public __CAppEvents_AllowExtensionModuleManagerEventHandler m_AllowExtensionModuleManagerDelegate;

		public __CAppEvents_BeforeLanguageChangedEventHandler m_BeforeLanguageChangedDelegate;

		public __CAppEvents_LanguageChangingEventHandler m_LanguageChangingDelegate;

		public __CAppEvents_AfterLanguageChangedEventHandler m_AfterLanguageChangedDelegate;

		public __CAppEvents_DelegateLanguageChangeEventHandler m_DelegateLanguageChangeDelegate;

		public __CAppEvents_ResyncResourceManagerEventHandler m_ResyncResourceManagerDelegate;

		public __CAppEvents_ValidateApplicationRegistrationEventHandler m_ValidateApplicationRegistrationDelegate;

		public __CAppEvents_RunTranslatorEventHandler m_RunTranslatorDelegate;

		public __CAppEvents_LaunchAddFieldWizardEventHandler m_LaunchAddFieldWizardDelegate;

		public __CAppEvents_RequestBusinessHelperEventHandler m_RequestBusinessHelperDelegate;

		public __CAppEvents_SendEmailActionEventHandler m_SendEmailActionDelegate;

		public __CAppEvents_DisplayNoInternetConnectionEventHandler m_DisplayNoInternetConnectionDelegate;

		public __CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler m_DisplayNoInternetConnectionPayGroupDelegate;

		public __CAppEvents_DisplayInfoEventHandler m_DisplayInfoDelegate;

		public __CAppEvents_ConfigurationFileLoadedEventHandler m_ConfigurationFileLoadedDelegate;

		public __CAppEvents_BeforeLicensesLoadEventHandler m_BeforeLicensesLoadDelegate;

		public __CAppEvents_LicensesLoadedEventHandler m_LicensesLoadedDelegate;

		public __CAppEvents_TerminateEventHandler m_TerminateDelegate;

		public __CAppEvents_ShowFormEventHandler m_ShowFormDelegate;

		public __CAppEvents_ShowFormDetailEventHandler m_ShowFormDetailDelegate;

		public __CAppEvents_PrintReportEventHandler m_PrintReportDelegate;

		public __CAppEvents_BeforeShowReportEventHandler m_BeforeShowReportDelegate;

		public __CAppEvents_BeforeShowFormEventHandler m_BeforeShowFormDelegate;

		public __CAppEvents_DataObjectLoadedEventHandler m_DataObjectLoadedDelegate;

		public __CAppEvents_DataObjectChangedEventHandler m_DataObjectChangedDelegate;

		public __CAppEvents_RefreshSectionCacheEventHandler m_RefreshSectionCacheDelegate;

		public __CAppEvents_RequestMainFormEventHandler m_RequestMainFormDelegate;

		public __CAppEvents_DesignerObjectLoadedEventHandler m_DesignerObjectLoadedDelegate;

		public __CAppEvents_ParameterSavedEventHandler m_ParameterSavedDelegate;

		public __CAppEvents_AddWizardLicensesEventHandler m_AddWizardLicensesDelegate;

		public __CAppEvents_AllowAutomaticBackupEventHandler m_AllowAutomaticBackupDelegate;

		public __CAppEvents_ConvertDatabaseEventHandler m_ConvertDatabaseDelegate;

		public __CAppEvents_UnreadMessagesCountChangedEventHandler m_UnreadMessagesCountChangedDelegate;

		public __CAppEvents_RequestCustomPermissionsEventHandler m_RequestCustomPermissionsDelegate;

		public __CAppEvents_RequestCustomPermissionCategoryEventHandler m_RequestCustomPermissionCategoryDelegate;

		public __CAppEvents_RequestCustomDefaultPermEventHandler m_RequestCustomDefaultPermDelegate;

		public __CAppEvents_RequestSystemCustomPermissionsEventHandler m_RequestSystemCustomPermissionsDelegate;

		public __CAppEvents_AllowExtensionModuleEventHandler m_AllowExtensionModuleDelegate;

		public __CAppEvents_ShowParamEditorHelpTopicEventHandler m_ShowParamEditorHelpTopicDelegate;

		public __CAppEvents_RequestHelpFileNameEventHandler m_RequestHelpFileNameDelegate;

		public __CAppEvents_AllowFormsOpenModeParametersEventHandler m_AllowFormsOpenModeParametersDelegate;

		public __CAppEvents_AllowSQLServerConnectionsEventHandler m_AllowSQLServerConnectionsDelegate;

		public __CAppEvents_IsSettingValueAvailableEventHandler m_IsSettingValueAvailableDelegate;

		public __CAppEvents_BeforeModulesLoadEventHandler m_BeforeModulesLoadDelegate;

		public __CAppEvents_ModulesLoadedEventHandler m_ModulesLoadedDelegate;

		/// <summary>
		/// Starts at 0 and is neither read nor changed by any method of this class; any other value
		/// it carries is set and used by other code through this public field.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// Internal, so only code in the same assembly can create the helper. Every delegate field
		/// keeps its default null, so each interface method is a no-op until a handler is assigned.
		/// </summary>
		internal __CAppEvents_SinkHelper()
		{
			m_dwCookie = 0;
		}

		/// <summary>
		/// param1 is passed by reference to the handler, so a date the handler assigns is returned
		/// to the caller; with no handler the caller's date is returned unchanged.
		/// </summary>
		public void GetExpirationDateFromGuid(string param0, ref DateTime param1)
		{
			if (m_GetExpirationDateFromGuidDelegate != null)
			{
				m_GetExpirationDateFromGuidDelegate(param0, ref param1);
			}
		}

		/// <summary>
		/// The handler may replace param1 with an object of its choosing; if no handler is attached
		/// the reference stays what the caller passed in, which may be null.
		/// </summary>
		public void RequestDesignerObjectHandler(string param0, ref object param1)
		{
			if (m_RequestDesignerObjectHandlerDelegate != null)
			{
				m_RequestDesignerObjectHandlerDelegate(param0, ref param1);
			}
		}

		public void RequestDesignerObjectCustomPermissions(string param0, ref CCustomPermissions param1)
		{
			if (m_RequestDesignerObjectCustomPermissionsDelegate != null)
			{
				m_RequestDesignerObjectCustomPermissionsDelegate(param0, ref param1);
			}
		}

		/// <summary>
		/// The collection reference is passed by value: a handler can act on the object it refers
		/// to but cannot hand the caller a different collection.
		/// </summary>
		public void NewAlternateFormsInstalled(VBA.Collection param0)
		{
			if (m_NewAlternateFormsInstalledDelegate != null)
			{
				m_NewAlternateFormsInstalledDelegate(param0);
			}
		}

		/// <summary>
		/// The only parameter is by reference, so an attached handler can fill in param0 for the
		/// caller to read back; otherwise the caller's original value stays.
		/// </summary>
		public void RequestSyncDataGroupingHelper(ref ISyncDataGroupingHelper param0)
		{
			if (m_RequestSyncDataGroupingHelperDelegate != null)
			{
				m_RequestSyncDataGroupingHelperDelegate(ref param0);
			}
		}

		public void BeforeCheckingDbLogicalPath(ref bool param0)
		{
			if (m_BeforeCheckingDbLogicalPathDelegate != null)
			{
				m_BeforeCheckingDbLogicalPathDelegate(ref param0);
			}
		}

		public void DashboardGenerationCompleted(CDashboardCharts param0)
		{
			if (m_DashboardGenerationCompletedDelegate != null)
			{
				m_DashboardGenerationCompletedDelegate(param0);
			}
		}

		/// <summary>
		/// Only param0 travels back to the caller; param1 and param2 are plain copies, so a handler
		/// changing them has no effect outside the handler.
		/// </summary>
		public void RequestDemoDatabase(ref string param0, bool param1, bool param2)
		{
			if (m_RequestDemoDatabaseDelegate != null)
			{
				m_RequestDemoDatabaseDelegate(ref param0, param1, param2);
			}
		}

		/// <summary>
		/// No arguments and no result: the call only notifies, and with no handler it does nothing
		/// at all.
		/// </summary>
		public void AutoTasksChanged()
		{
			if (m_AutoTasksChangedDelegate != null)
			{
				m_AutoTasksChangedDelegate();
			}
		}

		public void AutoTasksStatus(string param0)
		{
			if (m_AutoTasksStatusDelegate != null)
			{
				m_AutoTasksStatusDelegate(param0);
			}
		}

		public void RequestGlobalAction(string param0, ref IAction param1)
		{
			if (m_RequestGlobalActionDelegate != null)
			{
				m_RequestGlobalActionDelegate(param0, ref param1);
			}
		}

		/// <summary>
		/// The handler receives the same MSXML2 element reference the caller holds, so nodes it
		/// adds or changes in that element are visible to the caller; the reference itself cannot
		/// be replaced.
		/// </summary>
		public void WriteCommunicationDocument(MSXML2.IXMLDOMElement param0)
		{
			if (m_WriteCommunicationDocumentDelegate != null)
			{
				m_WriteCommunicationDocumentDelegate(param0);
			}
		}

		/// <summary>
		/// Same element-passing rule as WriteCommunicationDocument, but through its own delegate
		/// field, so the two can have different handlers.
		/// </summary>
		public void ReadCommunicationDocument(MSXML2.IXMLDOMElement param0)
		{
			if (m_ReadCommunicationDocumentDelegate != null)
			{
				m_ReadCommunicationDocumentDelegate(param0);
			}
		}

		/// <summary>
		/// Worked example with two handlers combined in the field: the caller passes true, handler
		/// A sets param0 to false, handler B sees false and leaves it, so the caller receives
		/// false. If only B were attached, the caller would receive true.
		/// </summary>
		public void AllowUserMaintenance(ref bool param0)
		{
			if (m_AllowUserMaintenanceDelegate != null)
			{
				m_AllowUserMaintenanceDelegate(ref param0);
			}
		}

		public void AllowAutoTasksManager(ref bool param0)
		{
			if (m_AllowAutoTasksManagerDelegate != null)
			{
				m_AllowAutoTasksManagerDelegate(ref param0);
			}
		}

		public void DisplayCustomFieldsWizard(bool param0)
		{
			if (m_DisplayCustomFieldsWizardDelegate != null)
			{
				m_DisplayCustomFieldsWizardDelegate(param0);
			}
		}

		public void DisplayCustomReportsWizard(bool param0)
		{
			if (m_DisplayCustomReportsWizardDelegate != null)
			{
				m_DisplayCustomReportsWizardDelegate(param0);
			}
		}

		/// <summary>
		/// All three arguments are passed by value, so nothing flows back to the caller from this
		/// call.
		/// </summary>
		public void LogCommitAuditInfo(CommitAuditReason param0, EvmeVio.ISection param1, EvmeVio.IMember param2)
		{
			if (m_LogCommitAuditInfoDelegate != null)
			{
				m_LogCommitAuditInfoDelegate(param0, param1, param2);
			}
		}

		/// <summary>
		/// param0 is an int passed by reference; with no handler, the caller's initial value, for
		/// example 0, comes back unchanged.
		/// </summary>
		public void RequestActiveFormHwnd(ref int param0)
		{
			if (m_RequestActiveFormHwndDelegate != null)
			{
				m_RequestActiveFormHwndDelegate(ref param0);
			}
		}

		public void ShowHelpTopic(HelpTopicType param0)
		{
			if (m_ShowHelpTopicDelegate != null)
			{
				m_ShowHelpTopicDelegate(param0);
			}
		}

		public void ShowUsersMaintenanceHelp()
		{
			if (m_ShowUsersMaintenanceHelpDelegate != null)
			{
				m_ShowUsersMaintenanceHelpDelegate();
			}
		}

		public void CanOpenDatabase(ref bool param0)
		{
			if (m_CanOpenDatabaseDelegate != null)
			{
				m_CanOpenDatabaseDelegate(ref param0);
			}
		}

		/// <summary>
		/// Two inputs by value, result in param2: the handler reads the section and member and
		/// writes param2, which the caller sees after return.
		/// </summary>
		public void CanDeletePhysicalField(EvmeVio.ISection param0, EvmeVio.IMember param1, ref bool param2)
		{
			if (m_CanDeletePhysicalFieldDelegate != null)
			{
				m_CanDeletePhysicalFieldDelegate(param0, param1, ref param2);
			}
		}

		/// <summary>
		/// The Licenses reference is itself passed by reference, so a handler may either add to the
		/// object it receives or replace it with another. AddWizardLicenses has the same shape but
		/// uses a separate field.
		/// </summary>
		public void AddControlLicenses(ref VBRUN.Licenses param0)
		{
			if (m_AddControlLicensesDelegate != null)
			{
				m_AddControlLicensesDelegate(ref param0);
			}
		}

		public void AllowExtensionModuleBuiltInDemo(ref bool param0)
		{
			if (m_AllowExtensionModuleBuiltInDemoDelegate != null)
			{
				m_AllowExtensionModuleBuiltInDemoDelegate(ref param0);
			}
		}

		public void AllowExtensionModuleManager(ref bool param0)
		{
			if (m_AllowExtensionModuleManagerDelegate != null)
			{
				m_AllowExtensionModuleManagerDelegate(ref param0);
			}
		}

		/// <summary>
		/// BeforeLanguageChanged, LanguageChanging, AfterLanguageChanged and DelegateLanguageChange
		/// each forward through their own field. The sink enforces no calling sequence among them,
		/// so any order comes from the caller.
		/// </summary>
		public void BeforeLanguageChanged(ref bool param0)
		{
			if (m_BeforeLanguageChangedDelegate != null)
			{
				m_BeforeLanguageChangedDelegate(ref param0);
			}
		}

		public void LanguageChanging()
		{
			if (m_LanguageChangingDelegate != null)
			{
				m_LanguageChangingDelegate();
			}
		}

		public void AfterLanguageChanged()
		{
			if (m_AfterLanguageChangedDelegate != null)
			{
				m_AfterLanguageChangedDelegate();
			}
		}

		public void DelegateLanguageChange()
		{
			if (m_DelegateLanguageChangeDelegate != null)
			{
				m_DelegateLanguageChangeDelegate();
			}
		}

		public void ResyncResourceManager()
		{
			if (m_ResyncResourceManagerDelegate != null)
			{
				m_ResyncResourceManagerDelegate();
			}
		}

		/// <summary>
		/// param0 is an input copy and param1 is the by-reference result; only changes to param1
		/// reach the caller.
		/// </summary>
		public void ValidateApplicationRegistration(bool param0, ref bool param1)
		{
			if (m_ValidateApplicationRegistrationDelegate != null)
			{
				m_ValidateApplicationRegistrationDelegate(param0, ref param1);
			}
		}

		public void RunTranslator()
		{
			if (m_RunTranslatorDelegate != null)
			{
				m_RunTranslatorDelegate();
			}
		}

		/// <summary>
		/// Unlike RequestBusinessHelper, the by-reference object comes first here and the string
		/// second; the forward keeps the same positions.
		/// </summary>
		public void LaunchAddFieldWizard(ref object param0, string param1)
		{
			if (m_LaunchAddFieldWizardDelegate != null)
			{
				m_LaunchAddFieldWizardDelegate(ref param0, param1);
			}
		}

		public void RequestBusinessHelper(string param0, ref object param1)
		{
			if (m_RequestBusinessHelperDelegate != null)
			{
				m_RequestBusinessHelperDelegate(param0, ref param1);
			}
		}

		/// <summary>
		/// All eight parameters are by reference, so a handler can rewrite any of the seven strings
		/// and the final bool before the caller reads them back. With several handlers attached,
		/// each sees the strings as the previous one left them.
		/// </summary>
		public void SendEmailAction(ref string param0, ref string param1, ref string param2, ref string param3, ref string param4, ref string param5, ref string param6, ref bool param7)
		{
			if (m_SendEmailActionDelegate != null)
			{
				m_SendEmailActionDelegate(ref param0, ref param1, ref param2, ref param3, ref param4, ref param5, ref param6, ref param7);
			}
		}

		public void DisplayNoInternetConnection(ref bool param0)
		{
			if (m_DisplayNoInternetConnectionDelegate != null)
			{
				m_DisplayNoInternetConnectionDelegate(ref param0);
			}
		}

		public void DisplayNoInternetConnectionPayGroup(ref bool param0)
		{
			if (m_DisplayNoInternetConnectionPayGroupDelegate != null)
			{
				m_DisplayNoInternetConnectionPayGroupDelegate(ref param0);
			}
		}

		public void DisplayInfo(string param0)
		{
			if (m_DisplayInfoDelegate != null)
			{
				m_DisplayInfoDelegate(param0);
			}
		}

		public void ConfigurationFileLoaded()
		{
			if (m_ConfigurationFileLoadedDelegate != null)
			{
				m_ConfigurationFileLoadedDelegate();
			}
		}

		/// <summary>
		/// BeforeLicensesLoad and LicensesLoaded are separate no-argument notifications on separate
		/// fields, so attaching a handler to one does not attach it to the other.
		/// </summary>
		public void BeforeLicensesLoad()
		{
			if (m_BeforeLicensesLoadDelegate != null)
			{
				m_BeforeLicensesLoadDelegate();
			}
		}

		public void LicensesLoaded()
		{
			if (m_LicensesLoadedDelegate != null)
			{
				m_LicensesLoadedDelegate();
			}
		}

		/// <summary>
		/// Only forwards the notification: it clears no delegate field and leaves the cookie as it
		/// is, so handlers stay attached after it runs.
		/// </summary>
		public void Terminate()
		{
			if (m_TerminateDelegate != null)
			{
				m_TerminateDelegate();
			}
		}

		/// <summary>
		/// Of the ten arguments, only the last two, param8 and param9, are by reference. param7 is
		/// an object reference passed by value, so only param8 and param9 can carry results back.
		/// </summary>
		public void ShowForm(string param0, bool param1, EvmeVio.FormOpenModeEnum param2, string param3, int param4, LormeVio.CProperties param5, bool param6, object param7, ref bool param8, ref bool param9)
		{
			if (m_ShowFormDelegate != null)
			{
				m_ShowFormDelegate(param0, param1, param2, param3, param4, param5, param6, param7, ref param8, ref param9);
			}
		}

		public void ShowFormDetail(string param0, bool param1, string param2, ref bool param3, ref bool param4)
		{
			if (m_ShowFormDetailDelegate != null)
			{
				m_ShowFormDetailDelegate(param0, param1, param2, ref param3, ref param4);
			}
		}

		/// <summary>
		/// The by-reference pair param5 and param6 sits in the middle of the list, and param7
		/// follows by value; the forward keeps every argument in the same position.
		/// </summary>
		public void PrintReport(string param0, string param1, bool param2, bool param3, bool param4, ref bool param5, ref bool param6, LormeVio.CProperties param7)
		{
			if (m_PrintReportDelegate != null)
			{
				m_PrintReportDelegate(param0, param1, param2, param3, param4, ref param5, ref param6, param7);
			}
		}

		public void BeforeShowReport(string param0, string param1, bool param2, bool param3, LormeVio.CProperties param4, ref bool param5)
		{
			if (m_BeforeShowReportDelegate != null)
			{
				m_BeforeShowReportDelegate(param0, param1, param2, param3, param4, ref param5);
			}
		}

		/// <summary>
		/// Only param9 travels back; the other nine arguments, including the ISection and
		/// CProperties references, are passed by value.
		/// </summary>
		public void BeforeShowForm(string param0, bool param1, EvmeVio.FormOpenModeEnum param2, string param3, int param4, EvmeVio.ISection param5, EvmeVio.DynaObjectType param6, LormeVio.CProperties param7, object param8, ref bool param9)
		{
			if (m_BeforeShowFormDelegate != null)
			{
				m_BeforeShowFormDelegate(param0, param1, param2, param3, param4, param5, param6, param7, param8, ref param9);
			}
		}

		public void DataObjectLoaded(CDataObject param0)
		{
			if (m_DataObjectLoadedDelegate != null)
			{
				m_DataObjectLoadedDelegate(param0);
			}
		}

		/// <summary>
		/// DataObjectChanged and RefreshSectionCache take identical parameter lists but use
		/// different delegate fields, so a handler assigned to one is not called for the other.
		/// </summary>
		public void DataObjectChanged(string param0, string param1, DataObjectChangedReason param2, EvmeVio.IDataSet param3, int param4)
		{
			if (m_DataObjectChangedDelegate != null)
			{
				m_DataObjectChangedDelegate(param0, param1, param2, param3, param4);
			}
		}

		public void RefreshSectionCache(string param0, string param1, DataObjectChangedReason param2, EvmeVio.IDataSet param3, int param4)
		{
			if (m_RefreshSectionCacheDelegate != null)
			{
				m_RefreshSectionCacheDelegate(param0, param1, param2, param3, param4);
			}
		}

		/// <summary>
		/// The caller receives whatever object the handler stores in param0; with no handler,
		/// param0 keeps the value passed in.
		/// </summary>
		public void RequestMainForm(ref object param0)
		{
			if (m_RequestMainFormDelegate != null)
			{
				m_RequestMainFormDelegate(ref param0);
			}
		}

		public void DesignerObjectLoaded(EvmeVio.DynaObjectType param0, string param1)
		{
			if (m_DesignerObjectLoadedDelegate != null)
			{
				m_DesignerObjectLoadedDelegate(param0, param1);
			}
		}

		public void ParameterSaved(CParamEditorParameter param0)
		{
			if (m_ParameterSavedDelegate != null)
			{
				m_ParameterSavedDelegate(param0);
			}
		}

		public void AddWizardLicenses(ref VBRUN.Licenses param0)
		{
			if (m_AddWizardLicensesDelegate != null)
			{
				m_AddWizardLicensesDelegate(ref param0);
			}
		}

		public void AllowAutomaticBackup(ref bool param0)
		{
			if (m_AllowAutomaticBackupDelegate != null)
			{
				m_AllowAutomaticBackupDelegate(ref param0);
			}
		}

		public void ConvertDatabase(ref bool param0)
		{
			if (m_ConvertDatabaseDelegate != null)
			{
				m_ConvertDatabaseDelegate(ref param0);
			}
		}

		/// <summary>
		/// Receives the count as a plain int, so the handler cannot change the value the caller
		/// holds.
		/// </summary>
		public void UnreadMessagesCountChanged(int param0)
		{
			if (m_UnreadMessagesCountChangedDelegate != null)
			{
				m_UnreadMessagesCountChangedDelegate(param0);
			}
		}

		/// <summary>
		/// Same shape as RequestDesignerObjectCustomPermissions: a string input and a
		/// CCustomPermissions passed by reference for the handler to fill or replace.
		/// </summary>
		public void RequestCustomPermissions(string param0, ref CCustomPermissions param1)
		{
			if (m_RequestCustomPermissionsDelegate != null)
			{
				m_RequestCustomPermissionsDelegate(param0, ref param1);
			}
		}

		public void RequestCustomPermissionCategory(string param0, ref string param1)
		{
			if (m_RequestCustomPermissionCategoryDelegate != null)
			{
				m_RequestCustomPermissionCategoryDelegate(param0, ref param1);
			}
		}

		/// <summary>
		/// The CCustomDefaultPerms object is passed by reference, so the caller sees whichever
		/// instance the handler leaves in param0.
		/// </summary>
		public void RequestCustomDefaultPerm(ref CCustomDefaultPerms param0)
		{
			if (m_RequestCustomDefaultPermDelegate != null)
			{
				m_RequestCustomDefaultPermDelegate(ref param0);
			}
		}

		public void RequestSystemCustomPermissions(ref CCustomPermissions param0)
		{
			if (m_RequestSystemCustomPermissionsDelegate != null)
			{
				m_RequestSystemCustomPermissionsDelegate(ref param0);
			}
		}

		public void AllowExtensionModule(EvmeVio.IAddon param0, ref bool param1)
		{
			if (m_AllowExtensionModuleDelegate != null)
			{
				m_AllowExtensionModuleDelegate(param0, ref param1);
			}
		}

		public void ShowParamEditorHelpTopic(string param0, string param1)
		{
			if (m_ShowParamEditorHelpTopicDelegate != null)
			{
				m_ShowParamEditorHelpTopicDelegate(param0, param1);
			}
		}

		public void RequestHelpFileName(ref string param0)
		{
			if (m_RequestHelpFileNameDelegate != null)
			{
				m_RequestHelpFileNameDelegate(ref param0);
			}
		}

		public void AllowFormsOpenModeParameters(ref bool param0)
		{
			if (m_AllowFormsOpenModeParametersDelegate != null)
			{
				m_AllowFormsOpenModeParametersDelegate(ref param0);
			}
		}

		/// <summary>
		/// Both booleans are by reference, so a handler can return two separate answers in one
		/// call; with no handler both come back as passed.
		/// </summary>
		public void AllowSQLServerConnections(ref bool param0, ref bool param1)
		{
			if (m_AllowSQLServerConnectionsDelegate != null)
			{
				m_AllowSQLServerConnectionsDelegate(ref param0, ref param1);
			}
		}

		/// <summary>
		/// param1 is typed object, so a value type passed here arrives boxed; param2 is the only
		/// by-reference result.
		/// </summary>
		public void IsSettingValueAvailable(DalbeDor param0, object param1, ref bool param2)
		{
			if (m_IsSettingValueAvailableDelegate != null)
			{
				m_IsSettingValueAvailableDelegate(param0, param1, ref param2);
			}
		}

		public void BeforeModulesLoad()
		{
			if (m_BeforeModulesLoadDelegate != null)
			{
				m_BeforeModulesLoadDelegate();
			}
		}

		/// <summary>
		/// Like every method here, it returns nothing of its own; results flow back only through
		/// ref parameters, and this one has none.
		/// </summary>
		public void ModulesLoaded()
		{
			if (m_ModulesLoadedDelegate != null)
			{
				m_ModulesLoadedDelegate();
			}
		}



	}


}
