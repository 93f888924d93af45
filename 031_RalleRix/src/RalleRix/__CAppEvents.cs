/*
 * Declares the managed form of a COM event interface that is dispatch-only. An application object
 * uses it to raise notifications and requests, and listeners answer them. The members have no
 * bodies, because the runtime routes every call through IDispatch. Most members either only notify
 * or pass in/out arguments. The raising side sets an initial value for each in/out argument and
 * reads back whatever the handler leaves in it. That lets a handler cancel an action, refuse it,
 * supply an object or name, or report that it took over the work. The declaration itself requires
 * no order in which the events are called.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Microsoft.Win32;
    using System.Security.Permissions;
    using System.Data;

    /// <summary>
    /// The Guid is the interface identifier that COM uses to find and connect this event interface.
    /// If it is changed, the interface no longer binds to the one the event source raises.
    /// </summary>
    [Guid("B305C648-88CA-4E10-A254-61ED9BA5CA35")]
    [TypeLibType(4240)]
    [InterfaceType(2), ComImport]
    public interface __CAppEvents
    {
        /// <summary>
        /// DispIds run from 1 to 70, each used exactly once, and some are written in hex: 0x0a is
        /// 10, 0x1f is 31 and 0x45 is 69. A new or renumbered id must not collide with an existing
        /// one. Message crosses as a BSTR, so a null string arrives as a null BSTR.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DisplayInfo([In, MarshalAs(UnmanagedType.BStr)] string Message);
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ConfigurationFileLoaded();
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeLicensesLoad();
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LicensesLoaded();
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Terminate();
        /// <summary>
        /// EventProcessed and Success are in/out flags. A handler sets EventProcessed to claim the
        /// request and Success to report the outcome, and the caller reads both after the call.
        /// Parameters is marshaled as a VARIANT, so it can carry any Automation value, including an
        /// empty one.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowForm([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] bool Modal, [In] EvmeVio.FormOpenModeEnum OpenMode, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] int LocatorID, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In] bool UpdateUsageData, [In, MarshalAs(UnmanagedType.Struct)] object Parameters, [In, Out] ref bool EventProcessed, [In, Out] ref bool Success);
        /// <summary>
        /// This is a shorter form of ShowForm with the same two in/out result flags and no open
        /// mode, locator or properties.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowFormDetail([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] bool Modal, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Out] ref bool EventProcessed, [In, Out] ref bool Success);
        /// <summary>
        /// Properties comes last here, after the two in/out flags, while in ShowForm it comes
        /// before them. Dispatch binds arguments by position, so this order has to be kept exactly
        /// as the event source sends them.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PrintReport([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] bool PreviewReport, [In] bool ShowPrintDialog, [In] bool UpdateUsageData, [In, Out] ref bool EventProcessed, [In, Out] ref bool Success, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Cancel is in/out: a handler sets it to true to stop the report from being shown. Leaving
        /// it unchanged keeps whatever value the caller passed in.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeShowReport([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] bool PreviewReport, [In] bool ShowPrintDialog, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, Out] ref bool Cancel);
        /// <summary>
        /// This has the same leading arguments as ShowForm, plus the section and object type, and
        /// ends with a Cancel flag instead of result flags. That lets a handler veto the form
        /// before it opens.
        /// </summary>
        [DispId(0x0a)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeShowForm([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] bool Modal, [In] EvmeVio.FormOpenModeEnum OpenMode, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] int LocatorID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] EvmeVio.DynaObjectType ObjectType, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, MarshalAs(UnmanagedType.Struct)] object Parameters, [In, Out] ref bool Cancel);
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DataObjectLoaded([In, MarshalAs(UnmanagedType.Interface)] CDataObject DataObject);
        /// <summary>
        /// DataObjectChanged and RefreshSectionCache below take identical parameter lists,
        /// differing only in DispId (12 and 13). RowID identifies a row within DataSet, and Reason
        /// says why the change was raised.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DataObjectChanged([In, MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In, MarshalAs(UnmanagedType.BStr)] string SourceFormID, [In] DataObjectChangedReason Reason, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet, [In] int RowID);
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RefreshSectionCache([In, MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In, MarshalAs(UnmanagedType.BStr)] string SourceFormID, [In] DataObjectChangedReason Reason, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet, [In] int RowID);
        /// <summary>
        /// MainForm is an in/out IDispatch reference. A handler fills it with the main form object
        /// for the caller to read back. If no handler assigns it, the caller keeps the value it
        /// started with, which may be null.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestMainForm([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object MainForm);
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DesignerObjectLoaded([In] EvmeVio.DynaObjectType ObjectType, [In, MarshalAs(UnmanagedType.BStr)] string ID);
        [DispId(0x10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ParameterSaved([In, MarshalAs(UnmanagedType.Interface)] CParamEditorParameter Parameter);
        /// <summary>
        /// Value is passed by reference so a handler can add entries to the caller's license
        /// collection, or replace the collection altogether. AddControlLicenses at DispId 50 uses
        /// the same pattern.
        /// </summary>
        [DispId(0x11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AddWizardLicenses([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBRUN.Licenses Value);
        /// <summary>
        /// This is a permission query: the caller passes an initial IsAllowed and treats the value
        /// returned as the answer. The later Allow* members (DispIds 25, 28, 29, 40, 41, 51 and 52)
        /// work the same way.
        /// </summary>
        [DispId(0x12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowAutomaticBackup([In, Out] ref bool IsAllowed);
        [DispId(0x13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ConvertDatabase([In, Out] ref bool Result);
        [DispId(20)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void UnreadMessagesCountChanged([In] int Count);
        [DispId(0x15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestCustomPermissions([In, MarshalAs(UnmanagedType.BStr)] string Section, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CCustomPermissions Permissions);
        [DispId(0x16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestCustomPermissionCategory([In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Category);
        [DispId(0x17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestCustomDefaultPerm([In, Out, MarshalAs(UnmanagedType.Interface)] ref CCustomDefaultPerms Permissions);
        [DispId(0x18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestSystemCustomPermissions([In, Out, MarshalAs(UnmanagedType.Interface)] ref CCustomPermissions Permissions);
        [DispId(0x19)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowExtensionModule([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In, Out] ref bool IsAllowed);
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowParamEditorHelpTopic([In, MarshalAs(UnmanagedType.BStr)] string Category, [In, MarshalAs(UnmanagedType.BStr)] string SubCategory);
        [DispId(0x1b)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestHelpFileName([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Filename);
        [DispId(0x1c)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowFormsOpenModeParameters([In, Out] ref bool IsAllowed);
        /// <summary>
        /// Two answers come back from one call: whether SQL Server connections are allowed at all,
        /// and whether they are limited to the Express edition.
        /// </summary>
        [DispId(0x1d)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowSQLServerConnections([In, Out] ref bool IsAllowed, [In, Out] ref bool ExpressOnly);
        /// <summary>
        /// Value is marshaled as a VARIANT, so a single event serves settings of any type. The
        /// handler reports through IsAvailable whether that value may be used for Setting.
        /// </summary>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void IsSettingValueAvailable([In] DalbeDor Setting, [In, MarshalAs(UnmanagedType.Struct)] object Value, [In, Out] ref bool IsAvailable);
        [DispId(0x1f)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeModulesLoad();
        [DispId(0x20)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ModulesLoaded();
        [DispId(0x21)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DashboardGenerationCompleted([In, MarshalAs(UnmanagedType.Interface)] CDashboardCharts Charts);
        /// <summary>
        /// Filename is in/out, so a handler can supply or replace the path of the demo database.
        /// Create and Silent are inputs only, and a handler cannot change them.
        /// </summary>
        [DispId(0x22)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestDemoDatabase([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Filename, [In] bool Create, [In] bool Silent);
        [DispId(0x23)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AutoTasksChanged();
        [DispId(0x24)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AutoTasksStatus([In, MarshalAs(UnmanagedType.BStr)] string Status);
        /// <summary>
        /// Action is filled in by the handler for the given ID. A null result reaches the caller if
        /// no handler provides an action.
        /// </summary>
        [DispId(0x25)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestGlobalAction([In, MarshalAs(UnmanagedType.BStr)] string ID, [In, Out, MarshalAs(UnmanagedType.Interface)] ref IAction Action);
        /// <summary>
        /// WriteCommunicationDocument and ReadCommunicationDocument pass an MSXML element, so
        /// handlers write into or read from a node that the caller owns. They do not get a separate
        /// copy of the document.
        /// </summary>
        [DispId(0x26)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void WriteCommunicationDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
        [DispId(0x27)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ReadCommunicationDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
        [DispId(40)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowUserMaintenance([In, Out] ref bool IsAllowed);
        [DispId(0x29)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowAutoTasksManager([In, Out] ref bool IsAllowed);
        [DispId(0x2a)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DisplayCustomFieldsWizard([In] bool SkipFormSelection);
        [DispId(0x2b)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DisplayCustomReportsWizard([In] bool SkipFormSelection);
        /// <summary>
        /// The reason, section and member are passed as inputs only, so a handler can record audit
        /// data but cannot change what is committed.
        /// </summary>
        [DispId(0x2c)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LogCommitAuditInfo([In] CommitAuditReason CommitAuditReason, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        /// <summary>
        /// The window handle crosses as a 32-bit int. A handler writes the handle of its active
        /// form into it, and the caller reads it back.
        /// </summary>
        [DispId(0x2d)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestActiveFormHwnd([In, Out] ref int ActiveFormHwnd);
        [DispId(0x2e)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowHelpTopic([In] HelpTopicType HelpTopic);
        [DispId(0x2f)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowUsersMaintenanceHelp();
        /// <summary>
        /// This is a yes/no query like the Allow* members: a handler answers through Result.
        /// </summary>
        [DispId(0x30)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CanOpenDatabase([In, Out] ref bool Result);
        [DispId(0x31)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CanDeletePhysicalField([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, Out] ref bool Result);
        [DispId(50)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AddControlLicenses([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBRUN.Licenses Value);
        [DispId(0x33)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowExtensionModuleBuiltInDemo([In, Out] ref bool Result);
        [DispId(0x34)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AllowExtensionModuleManager([In, Out] ref bool Result);
        /// <summary>
        /// Cancel lets a handler stop the language change before it happens. LanguageChanging,
        /// AfterLanguageChanged, DelegateLanguageChange and ResyncResourceManager that follow are
        /// plain notifications with no arguments.
        /// </summary>
        [DispId(0x35)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeLanguageChanged([In, Out] ref bool Cancel);
        [DispId(0x36)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LanguageChanging();
        [DispId(0x37)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterLanguageChanged();
        [DispId(0x38)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DelegateLanguageChange();
        [DispId(0x39)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ResyncResourceManager();
        /// <summary>
        /// AllowDialog is an input that tells the handler whether it may prompt the user.
        /// Registered carries the handler's answer back to the caller.
        /// </summary>
        [DispId(0x3a)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ValidateApplicationRegistration([In] bool AllowDialog, [In, Out] ref bool Registered);
        [DispId(0x3b)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RunTranslator();
        /// <summary>
        /// Parent is in/out and marshaled as IDispatch, so the handler receives the caller's object
        /// and can replace it. Section is passed as a plain input string.
        /// </summary>
        [DispId(60)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LaunchAddFieldWizard([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Parent, [In, MarshalAs(UnmanagedType.BStr)] string Section);
        [DispId(0x3d)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestBusinessHelper([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Helper);
        /// <summary>
        /// All eight arguments are in/out, so a handler may rewrite any part of the message before
        /// the caller uses the values. Empty strings stay empty unless a handler fills them.
        /// </summary>
        [DispId(0x3e)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SendEmailAction([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Message, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailFrom, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailTo, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailCC, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailBCC, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Subject, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Attachments, [In, Out] ref bool HTML);
        [DispId(0x3f)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DisplayNoInternetConnection([In, Out] ref bool Result);
        [DispId(0x40)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DisplayNoInternetConnectionPayGroup([In, Out] ref bool Result);
        /// <summary>
        /// ExpirationDate crosses COM as an OLE Automation DATE, which is a double. A handler
        /// writes the date that belongs to GUID into it.
        /// </summary>
        [DispId(0x41)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GetExpirationDateFromGuid([In, MarshalAs(UnmanagedType.BStr)] string GUID, [In, Out] ref DateTime ExpirationDate);
        /// <summary>
        /// The handler supplies, through an in/out IDispatch reference, the object that handles the
        /// designer object template with this ID.
        /// </summary>
        [DispId(0x42)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestDesignerObjectHandler([In, MarshalAs(UnmanagedType.BStr)] string DesignerObjectTemplateID, [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object DesignerObjectHandler);
        [DispId(0x43)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestDesignerObjectCustomPermissions([In, MarshalAs(UnmanagedType.BStr)] string DesignerObjectID, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CCustomPermissions Permissions);
        /// <summary>
        /// FormsList arrives as a VBA Collection, so handlers walk it through the Collection
        /// interface.
        /// </summary>
        [DispId(0x44)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void NewAlternateFormsInstalled([In, MarshalAs(UnmanagedType.Interface)] VBA.Collection FormsList);
        [DispId(0x45)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestSyncDataGroupingHelper([In, Out, MarshalAs(UnmanagedType.Interface)] ref ISyncDataGroupingHelper Helper);
        /// <summary>
        /// DispId 70 is the highest id in use, so an event added later needs 71 or above to avoid a
        /// clash. Cancel lets a handler skip the check that follows.
        /// </summary>
        [DispId(70)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeCheckingDbLogicalPath([In, Out] ref bool Cancel);
    }
}
