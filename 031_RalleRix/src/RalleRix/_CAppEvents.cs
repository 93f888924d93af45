/*
 * Declares the COM event interface through which the application notifies subscribers, such as
 * when licenses load, forms open, reports print, permissions are requested or the app terminates.
 * Each method is one event, bound to its DispId. The dual and dispatchable flags let a caller
 * reach it either through the vtable or late-bound through IDispatch. Many events take ref
 * parameters marked In and Out: the handler writes back a value (a flag, a string, a helper object
 * or a Cancel request) that the raising side sees when the call returns.
 */
namespace RalleRix
{
	#region Imports
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.CompilerServices;
	using ST = System.Text;
	using System.Windows.Forms;
	#endregion
	#region Event Source Interface: RalleRix._CAppEvents
	#region Event Source Interface Attribute
	/// <summary>
	/// ComImport means .NET supplies no implementation; the GUID is the interface ID that COM
	/// matches on, so changing it breaks every subscriber bound to it.
	/// </summary>
	[ComImport]
	[Guid("235753BC-0A83-4C33-8767-3BDAD4A858D1")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface _CAppEvents
	{
		/// <summary>
		/// Category is a BSTR passed both ways, so a handler can replace the category text for the
		/// given permission GUID.
		/// </summary>
		[DispId(0x60030000)]
		void RaiseRequestCustomPermissionCategory([MarshalAs(UnmanagedType.BStr), In]string PermissionGUID,
			[MarshalAs(UnmanagedType.BStr), In, Out]ref string Category);

		/// <summary>
		/// The handler is expected to fill DesignerObjectHandler with an IDispatch object; the
		/// value passed in can be overwritten.
		/// </summary>
		[DispId(0x60030001)]
		void RaiseRequestDesignerObjectHandler([MarshalAs(UnmanagedType.BStr), In]string DesignerObjectTemplateID,
			[MarshalAs(UnmanagedType.IDispatch), In, Out]ref object DesignerObjectHandler);

		[DispId(0x60030002)]
		void RaiseDisplayInfo([MarshalAs(UnmanagedType.BStr), In]string Message);

		[DispId(0x60030003)]
		void RaiseConfigurationFileLoaded();

		[DispId(0x60030004)]
		void RaiseLicensesLoaded();

		[DispId(0x60030005)]
		void RaiseBeforeLicensesLoad();

		[DispId(0x60030006)]
		void RaiseTerminate();

		/// <summary>
		/// DefaultParameterValue supplies the value a late-bound caller gets when it omits an
		/// argument: Modal false, OpenMode fomDefault, LocatorID 0, ObjectType dotForm. Parameters
		/// travels as a VARIANT. EventProcessed and Success come back from the handler to report
		/// whether it opened the form itself.
		/// </summary>
		[DispId(0x60030007)]
		void RaiseShowForm([MarshalAs(UnmanagedType.BStr), In]string ObjectID,
			[Optional, DefaultParameterValue(false), In]bool Modal,
			[Optional, DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault), In, Out]
			ref EvmeVio.FormOpenModeEnum OpenMode,
			[Optional, MarshalAs(UnmanagedType.BStr), In]string Criterias,
			[Optional, DefaultParameterValue(0), In]int LocatorID,
			[Optional, MarshalAs(UnmanagedType.Interface), In]EvmeVio.ISection Section,
			[Optional, DefaultParameterValue(EvmeVio.DynaObjectType.dotForm), In]
			EvmeVio.DynaObjectType ObjectType,
			[Optional, MarshalAs(UnmanagedType.Interface), In]LormeVio.CProperties Properties,
			[Optional, In]bool UpdateUsageData,
			[Optional, MarshalAs(UnmanagedType.Struct), In]object Parameters,
			[Optional, In, Out]ref bool EventProcessed, [Optional, In, Out]ref bool Success);

		/// <summary>
		/// A shorter variant of RaiseShowForm with no optional arguments; it reports back through
		/// the same EventProcessed and Success pair.
		/// </summary>
		[DispId(0x60030008)]
		void RaiseShowFormDetail([MarshalAs(UnmanagedType.BStr), In]string ObjectID,
			[In]bool Modal,
			[MarshalAs(UnmanagedType.BStr), In]string Criterias,
			[In, Out]ref bool EventProcessed, [In, Out]ref bool Success);

		/// <summary>
		/// PreviewReport and ShowPrintDialog both default to true when omitted. Properties is
		/// in/out, so a handler may hand back a different properties object.
		/// </summary>
		[DispId(0x60030009)]
		void RaisePrintReport([MarshalAs(UnmanagedType.BStr), In]string ReportID,
			[Optional, MarshalAs(UnmanagedType.BStr), In]string Criterias,
			[Optional, DefaultParameterValue(true), In]bool PreviewReport,
			[Optional, DefaultParameterValue(true), In]bool ShowPrintDialog,
			[Optional, In]bool UpdateUsageData, [Optional, In, Out]ref bool EventProcessed,
			[Optional, In, Out]ref bool Success,
			[Optional, MarshalAs(UnmanagedType.Interface), In, Out]ref LormeVio.CProperties Properties);

		/// <summary>
		/// Reason says why the data object changed. DataSet and RowID are optional, so a handler
		/// must allow them to be absent.
		/// </summary>
		[DispId(0x6003000A)]
		void RaiseDataObjectChanged([MarshalAs(UnmanagedType.BStr), In]string DataObjectId,
			[MarshalAs(UnmanagedType.BStr), In]string SourceFormID, [In]DataObjectChangedReason Reason,
			[Optional, MarshalAs(UnmanagedType.Interface), In]EvmeVio.IDataSet DataSet,
			[Optional, In]int RowID);

		/// <summary>
		/// The Licenses collection is passed by reference, so a handler can add to it or swap it
		/// for another.
		/// </summary>
		[DispId(0x6003000F)]
		void RaiseAddWizardLicenses([MarshalAs(UnmanagedType.Interface), In, Out]ref VBRUN.Licenses Value);

		/// <summary>
		/// Each permission request passes its collection by reference, letting a handler add
		/// entries or replace the whole object.
		/// </summary>
		[DispId(0x60030013)]
		void RaiseRequestCustomPermissions([MarshalAs(UnmanagedType.BStr), In]string Section,
			[MarshalAs(UnmanagedType.Interface), In, Out]ref CCustomPermissions Permissions);

		[DispId(0x60030014)]
		void RaiseRequestCustomDefaultPerm(
			[MarshalAs(UnmanagedType.Interface), In, Out]ref CCustomDefaultPerms Permissions);

		[DispId(0x60030015)]
		void RaiseRequestSystemCustomPermissions(
			[MarshalAs(UnmanagedType.Interface), In, Out]ref CCustomPermissions Permissions);

		/// <summary>
		/// IsAllowed works as a vote: the handler sets it to allow or block loading this add-on.
		/// </summary>
		[DispId(0x60030016)]
		void RaiseAllowExtensionModule([MarshalAs(UnmanagedType.Interface), In]EvmeVio.IAddon Addon,
			[In, Out]ref bool IsAllowed);

		[DispId(0x60030017)]
		void RaiseShowParamEditorHelpTopic([MarshalAs(UnmanagedType.BStr), In]string Category,
			[MarshalAs(UnmanagedType.BStr), In]string SubCategory);

		/// <summary>
		/// Filename comes back from the handler. Create defaults to true and Silent to false when
		/// the caller leaves them out.
		/// </summary>
		[DispId(0x6003001F)]
		void RaiseRequestDemoDatabase([MarshalAs(UnmanagedType.BStr), In, Out]ref string Filename,
			[In]
			[Optional, DefaultParameterValue(true)]
		bool Create,
			[In]
			[Optional, DefaultParameterValue(false)]
		bool Silent);

		[DispId(0x60030020)]
		void RaiseAutoTasksChanged();

		[DispId(0x60030021)]
		void RaiseAutoTasksStatus([MarshalAs(UnmanagedType.BStr), In]string Status);

		[DispId(0x60030025)]
		void RaiseAllowUserMaintenance([In, Out]ref bool IsAllowed);

		[DispId(0x60030026)]
		void RaiseAllowAutoTasksManager([In, Out]ref bool IsAllowed);

		[DispId(0x60030027)]
		void RaiseDisplayCustomFieldsWizard(
			[MarshalAs(UnmanagedType.Struct), In]object SkipFormSelection);

		[DispId(0x60030028)]
		void RaiseDisplayCustomReportsWizard(
			[MarshalAs(UnmanagedType.Struct), In]object SkipFormSelection);

		[DispId(0x60030029)]
		void RaiseLogCommitAuditInfo([In]CommitAuditReason CommitAuditReason,
			[MarshalAs(UnmanagedType.Interface), In]EvmeVio.ISection Section,
			[MarshalAs(UnmanagedType.Interface), In]EvmeVio.IMember Member);

		/// <summary>
		/// The window handle is carried as a 32-bit int, which the handler writes into
		/// ActiveFormHwnd.
		/// </summary>
		[DispId(0x6003002A)]
		void RaiseRequestActiveFormHwnd([In, Out]ref int ActiveFormHwnd);

		[DispId(0x6003002B)]
		void RaiseShowHelpTopic([In]HelpTopicType HelpTopic);

		[DispId(0x6003002C)]
		void RaiseShowUsersMaintenanceHelp();

		/// <summary>
		/// Result lets the handler decide whether the physical field behind Member in Section may
		/// be deleted.
		/// </summary>
		[DispId(0x6003002E)]
		void RaiseCanDeletePhysicalField(
			[MarshalAs(UnmanagedType.Interface), In]EvmeVio.ISection Section,
			[MarshalAs(UnmanagedType.Interface), In]EvmeVio.IMember Member,
			[In, Out]ref bool Result);

		[DispId(0x60030030)]
		void RaiseAllowExtensionModuleBuiltInDemo([In, Out]ref bool Result);

		[DispId(0x60030031)]
		void RaiseAllowExtensionModuleManager([In, Out]ref bool Result);

		[DispId(0x60030036)]
		void RaiseDelegateLanguageChange();

		/// <summary>
		/// AllowDialog tells the handler whether it may show UI; Registered carries its verdict
		/// back.
		/// </summary>
		[DispId(0x60030037)]
		void RaiseValidateApplicationRegistration([In]bool AllowDialog,
			[In, Out]ref bool Registered);

		[DispId(0x60030038)]
		void RaiseRunTranslator();

		[DispId(0x60030039)]
		void RaiseLaunchAddFieldWizard(
			[MarshalAs(UnmanagedType.IDispatch), In, Out]ref object Parent,
			[MarshalAs(UnmanagedType.BStr), In]string Section);

		[DispId(0x6003003A)]
		void RaiseRequestBusinessHelper([MarshalAs(UnmanagedType.BStr), In]string Name,
			[MarshalAs(UnmanagedType.IDispatch), In, Out]ref object Helper);

		/// <summary>
		/// Every mail field and the HTML flag are in/out, so a handler can rewrite any of them
		/// before control returns.
		/// </summary>
		[DispId(0x6003003B)]
		void RaiseSendEmailAction([MarshalAs(UnmanagedType.BStr), In, Out]ref string Message,
			[MarshalAs(UnmanagedType.BStr), In, Out]ref string MailFrom,
			[MarshalAs(UnmanagedType.BStr), In, Out]ref string MailTo,
			[MarshalAs(UnmanagedType.BStr), In, Out]ref string MailCC,
			[MarshalAs(UnmanagedType.BStr), In, Out]ref string MailBCC,
			[MarshalAs(UnmanagedType.BStr), In, Out]ref string Subject,
			[MarshalAs(UnmanagedType.BStr), In, Out]ref string Attachments, [In, Out]ref bool HTML);

		[DispId(0x6003003C)]
		void RaiseDisplayNoInternetConnection([In, Out]ref bool Result);

		/// <summary>
		/// COM interop marshals DateTime as an OLE DATE, so ExpirationDate crosses the boundary as
		/// a floating-point day count.
		/// </summary>
		[DispId(0x6003003D)]
		void RaiseGetExpirationDateFromGuid([MarshalAs(UnmanagedType.BStr), In]string GUID,
			[In, Out]ref DateTime ExpirationDate);

		[DispId(0x6003003E)]
		void RaiseDisplayNoInternetConnectionPayGroup([In, Out]ref bool Result);

		[DispId(0x6003003F)]
		void RaiseRequestDesignerObjectCustomPermissions(
			[MarshalAs(UnmanagedType.BStr), In]string DesignerObjectID,
			[MarshalAs(UnmanagedType.Interface), In, Out]ref CCustomPermissions Permissions);

		[DispId(0x60030040)]
		void RaiseNewAlternateFormsInstalled(
			[MarshalAs(UnmanagedType.Interface), In]VBA.Collection FormsList);

		[DispId(0x60030041)]
		void RaiseRequestSyncDataGroupingHelper(
			[MarshalAs(UnmanagedType.Interface), In, Out]ref ISyncDataGroupingHelper Helper);

		/// <summary>
		/// Setting Cancel to true asks the raising side to skip the logical path check.
		/// </summary>
		[DispId(0x60030042)]
		void RaiseBeforeCheckingDbLogicalPath([In, Out]ref bool Cancel);

		/// <summary>
		/// The report arguments are read-only here; the only output is Cancel, which lets a handler
		/// stop the report from being shown.
		/// </summary>
		[DispId(0x60030043)]
		void RaiseBeforeShowReport([MarshalAs(UnmanagedType.BStr), In]string ObjectID,
			[MarshalAs(UnmanagedType.BStr), In]string Criterias, [In]bool PreviewReport,
			[In]bool ShowPrintDialog,
			[MarshalAs(UnmanagedType.Interface), In]LormeVio.CProperties Properties,
			[In, Out]ref bool Cancel);

		/// <summary>
		/// Mirrors RaiseShowForm but passes everything by value and without defaults, so only
		/// Cancel flows back to the caller.
		/// </summary>
		[DispId(0x60030044)]
		void RaiseBeforeShowForm([MarshalAs(UnmanagedType.BStr), In]string ObjectID, [In]bool Modal,
			[In]EvmeVio.FormOpenModeEnum OpenMode,
			[MarshalAs(UnmanagedType.BStr), In]string Criterias, [In]int LocatorID,
			[MarshalAs(UnmanagedType.Interface), In]EvmeVio.ISection Section,
			[In]EvmeVio.DynaObjectType ObjectType,
			[MarshalAs(UnmanagedType.Interface), In]LormeVio.CProperties Properties,
			[MarshalAs(UnmanagedType.Struct), In]object Parameters, [In, Out]ref bool Cancel);
	}
	#endregion
	#endregion
}
