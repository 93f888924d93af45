/*
 * Declares the managed delegate types and IDispatch event interfaces that let .NET code receive
 * events from COM event sources. Each delegate mirrors the signature of one event method.
 * Parameters marked [In, Out] ref carry a value back to the raiser, so a handler can answer a
 * question or set a flag. The three interfaces are COM imports identified by GUID and called
 * through IDispatch by dispatch id. Each interface has one method, at DispId 1.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    #region Event Delegate Interfaces
	/// <summary>
	/// ComVisible(false) keeps these delegates out of any exported COM type library, so only
	/// managed code sees them.
	/// </summary>
	[ComVisible(false)]
	public delegate void __CAppEvents_AfterLanguageChangedEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowAutoTasksManagerEventHandler([In, Out] ref bool IsAllowed);
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowAutomaticBackupEventHandler([In, Out] ref bool IsAllowed);
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler([In, Out] ref bool Result);
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowExtensionModuleEventHandler([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In, Out] ref bool IsAllowed);
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowExtensionModuleManagerEventHandler([In, Out] ref bool Result);
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowFormsOpenModeParametersEventHandler([In, Out] ref bool IsAllowed);
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowSQLServerConnectionsEventHandler([In, Out] ref bool IsAllowed, [In, Out] ref bool ExpressOnly);
	[ComVisible(false)]
	public delegate void __CAppEvents_AllowUserMaintenanceEventHandler([In, Out] ref bool IsAllowed);
	[ComVisible(false)]
	public delegate void __CAppEvents_AutoTasksChangedEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_BeforeCheckingDbLogicalPathEventHandler([In, Out] ref bool Cancel);
	[ComVisible(false)]
	public delegate void __CAppEvents_BeforeLanguageChangedEventHandler([In, Out] ref bool Cancel);
	[ComVisible(false)]
	public delegate void __CAppEvents_BeforeLicensesLoadEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_BeforeModulesLoadEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_CanDeletePhysicalFieldEventHandler([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, Out] ref bool Result);
	[ComVisible(false)]
	public delegate void __CAppEvents_CanOpenDatabaseEventHandler([In, Out] ref bool Result);
	[ComVisible(false)]
	public delegate void __CAppEvents_ConfigurationFileLoadedEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_ConvertDatabaseEventHandler([In, Out] ref bool Result);
	[ComVisible(false)]
	public delegate void __CAppEvents_DashboardGenerationCompletedEventHandler([In, MarshalAs(UnmanagedType.Interface)] CDashboardCharts Charts);
	[ComVisible(false)]
	public delegate void __CAppEvents_DataObjectLoadedEventHandler([In, MarshalAs(UnmanagedType.Interface)] CDataObject DataObject);
	[ComVisible(false)]
	public delegate void __CAppEvents_DelegateLanguageChangeEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_DisplayCustomFieldsWizardEventHandler([In] bool SkipFormSelection);
	[ComVisible(false)]
	public delegate void __CAppEvents_DisplayCustomReportsWizardEventHandler([In] bool SkipFormSelection);
	[ComVisible(false)]
	public delegate void __CAppEvents_DisplayNoInternetConnectionEventHandler([In, Out] ref bool Result);
	[ComVisible(false)]
	public delegate void __CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler([In, Out] ref bool Result);
	[ComVisible(false)]
	public delegate void __CAppEvents_LanguageChangingEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_LicensesLoadedEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_ModulesLoadedEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_NewAlternateFormsInstalledEventHandler([In, MarshalAs(UnmanagedType.Interface)] VBA.Collection FormsList);
	[ComVisible(false)]
	public delegate void __CAppEvents_ParameterSavedEventHandler([In, MarshalAs(UnmanagedType.Interface)] CParamEditorParameter Parameter);
	[ComVisible(false)]
	public delegate void __CAppEvents_ReadCommunicationDocumentEventHandler([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
	[ComVisible(false)]
	public delegate void __CAppEvents_RequestActiveFormHwndEventHandler([In, Out] ref int ActiveFormHwnd);
	[ComVisible(false)]
	public delegate void __CAppEvents_ResyncResourceManagerEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_RunTranslatorEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_ShowHelpTopicEventHandler([In] HelpTopicType HelpTopic);
	[ComVisible(false)]
	public delegate void __CAppEvents_ShowUsersMaintenanceHelpEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_TerminateEventHandler();
	[ComVisible(false)]
	public delegate void __CAppEvents_UnreadMessagesCountChangedEventHandler([In] int Count);
	[ComVisible(false)]
	public delegate void __CAppEvents_ValidateApplicationRegistrationEventHandler([In] bool AllowDialog, [In, Out] ref bool Registered);
	[ComVisible(false)]
	public delegate void __CAppEvents_WriteCommunicationDocumentEventHandler([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);

	/// <summary>
	/// InterfaceIsIDispatch means calls go through IDispatch::Invoke by DispId rather than by
	/// vtable slot. A DispId that does not match the source's dispatch ids would leave the method
	/// unreachable. The TypeLibType flags copy the hidden, non-extensible and dispatchable
	/// attributes of the type library entry.
	/// </summary>
	[ComImport, Guid("654D89FE-2D8F-4557-ACA5-547D52D154FE"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface __CAttachHandler
	{
		/// <summary>
		/// PreserveSig keeps the declared void signature exactly, instead of mapping a returned
		/// HRESULT onto a managed exception.
		/// </summary>
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void AttachmentsChange();
	}
	/// <summary>
	/// This delegate has the same parameterless shape as AttachmentsChange, so a handler of this
	/// type matches that event's signature.
	/// </summary>
	[ComVisible(false)]
	public delegate void __CAttachHandler_AttachmentsChangeEventHandler();
	[ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("0E712F14-A19E-4EB4-B74C-DB118CF8A845"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface __CComOnlyEvents
	{
		/// <summary>
		/// SelectCompany is an in-out interface reference, so a handler may replace the object and
		/// the new pointer is marshalled back to the caller.
		/// </summary>
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void RequestSelectCompanyForm([In, Out, MarshalAs(UnmanagedType.Interface)] ref ISelectCompany SelectCompany);
	}
	[ComImport, Guid("1F1FA7C6-FE53-4565-9685-B01624AC56C0"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface __CDataObjectChangedEvents
	{
		/// <summary>
		/// The changed-event object comes in as an [In] interface pointer, so nothing is returned
		/// to the raiser through this method.
		/// </summary>
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Process([In, MarshalAs(UnmanagedType.Interface)] CDataObjectChangedEvent DataObjectChangedEvent);
	}
	/// <summary>
	/// The delegate's parameter list is identical to Process above, so a handler of this type
	/// matches that event's signature.
	/// </summary>
	[ComVisible(false)]
	public delegate void __CDataObjectChangedEvents_ProcessEventHandler([In, MarshalAs(UnmanagedType.Interface)] CDataObjectChangedEvent DataObjectChangedEvent);
	#endregion
}
