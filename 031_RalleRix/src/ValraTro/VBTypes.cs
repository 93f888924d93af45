/*
 * Declares COM interop interfaces that let managed code call objects implemented outside .NET,
 * with no managed implementation behind them. The runtime turns each call into a vtable call, or
 * into an IDispatch call by DispId, on whatever COM object the caller casts to the interface.
 * Arguments and results cross the boundary as BSTR, VARIANT, VARIANT_BOOL, CURRENCY or interface
 * pointers, as the MarshalAs attributes and defaults choose. The interfaces share no state and
 * require no call order of their own.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro {
  /// <summary>
  /// Each interface below follows the same pattern. ComImport without an InterfaceType attribute
  /// makes the runtime treat it as dual, and the TypeLibType flags restate that. Vtable slots
  /// follow declaration order, so reordering, inserting or removing a member sends calls to the
  /// wrong native method even though the DispIds stay correct.
  /// </summary>
  [ComImport, Guid("EB204690-1E74-4D19-8FC6-725E8064EFBD"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CMatrixAttributes {
    /// <summary>
    /// The C# compiler copies default values such as "" and 0 into each call site. Changing a
    /// default here affects callers only after they are rebuilt.
    /// </summary>
    [DispId(1610809380)]
    bool ShowEditQuantities([In] int ExItemId, [In, Optional] int ExMatrixId, [In, MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In] int ExWarehouseId = 0, [In] bool WarehouseReadOnly = false);
    /// <summary>
    /// Both ref integers are copied in and copied back, so after the call the caller's variables
    /// hold whatever the COM side wrote. When omitted, they start at 0.
    /// </summary>
    [DispId(1610809381)]
    bool ShowItemAttributesQuantities([In] int ExItemId, [In, Optional] int ExMatrixId, [In, Out, Optional, DefaultParameterValue(0)] ref int ExWarehouseId, [In, Out, Optional, DefaultParameterValue(0)] ref int ExMatrixAssociationId, [In, MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In] bool WarehouseReadOnly = false);
    [DispId(1610809382)]
    bool ShowItemAttributesQuantitiesWarehouseTrans([In] int ExItemId, [In, Optional] int ExMatrixId, [In, Out, Optional, DefaultParameterValue(0)] ref int ExWarehouseId, [In, Out, Optional, DefaultParameterValue(0)] ref int ExMatrixAssociationId, [In, MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In] bool WarehouseReadOnly = false);
    [DispId(1610809383)]
    bool ShowItemDimOnly([In] int ExItemId, [In, Out] ref int ExMatrixAssociationId, [In, Optional] int ExMatrixId, [In, MarshalAs(UnmanagedType.BStr)] string Criterias = "");
    /// <summary>
    /// The handler crosses as an interface pointer in both directions, so the implementation may
    /// replace the object that the caller's variable refers to.
    /// </summary>
    [DispId(1610809384)]
    bool ShowBatchInsert([In] int ExItemId, [In, Out, MarshalAs(UnmanagedType.Interface)] ref IBatchItemHandler BatchInsert, [In, Optional] int ExMatrixId, [In, MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In] int ExWarehouseId = 0);
    [DispId(1610809385)]
    bool BatchItemInsertChanges();
    /// <summary>
    /// CURRENCY is a 64-bit integer scaled by 10,000. For example, 12.5 travels as 125000, only
    /// four decimal places survive, and magnitudes beyond about 922 trillion cannot be returned.
    /// </summary>
    [DispId(1610809386)]
    [return: MarshalAs(UnmanagedType.Currency)]
    decimal GetSumQtyInStock([In] int ExWarehouseId = 0, [In] bool UseTempDictionnary = false);
    [DispId(1610809387)]
    [return: MarshalAs(UnmanagedType.Currency)]
    decimal GetSumItemQtyInsert([In] int ExWarehouseId = 0, [In] bool UseTempDictionnary = false);
    [DispId(1610809388)]
    [return: MarshalAs(UnmanagedType.Currency)]
    decimal GetSumQtyInStockEveryWarehouse();
    /// <summary>
    /// An omitted segment id is sent as 0.
    /// </summary>
    [DispId(1610809396)]
    void CommitAdjustment([In] int ExSegmentId = 0);
  }

  [ComImport, Guid("FC1BFFDB-B19F-4444-8FCA-2C62C9BC42F1"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CNewCieInfo {
    [DispId(1610809377)]
    void AddAccountType([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string Description, [In, MarshalAs(UnmanagedType.BStr)] string Prefix, [In] int TypeDefinition, [In] bool CreditAccount);
    [DispId(1610809378)]
    void ClearAccountTypes();
    [DispId(1610809379)]
    void ClearIgnoreTablesList();
  }

  [ComImport, Guid("1FFA4DBA-AAAF-4885-976C-D11A97AA258F"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _COfficeAddInReg {
    /// <summary>
    /// Booleans travel as VARIANT_BOOL, with -1 for true and 0 for false. Because Cancel is in/out,
    /// a value the COM side sets is visible to the caller after the call.
    /// </summary>
    [DispId(1610809344)]
    void RegisterOfficeAddIn([In] DynaOfficeAddInEnum Addin, [In, Optional, DefaultParameterValue(false)] bool Unregister, [In, Out, Optional, DefaultParameterValue(false)] ref bool Cancel, [In] bool CheckForProcess = false, [In] bool ShowMessage = false);

    [DispId(1610809352)]
    bool CanUseAddin([In] DynaOfficeAddInEnum Addin);

    /// <summary>
    /// The runtime copies the returned BSTR into a managed string and frees the native buffer, so
    /// callers own only the managed copy.
    /// </summary>
    [DispId(1610809357)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetMajorVersion();
  }

  [ComImport, Guid("6C389EBF-57A9-4D98-ADF4-B68C681CC74B"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CParamAcctType {
    [DispId(1610809344)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetParamAccountTypes([In, MarshalAs(UnmanagedType.BStr)] string ParamName);
  }

  [ComImport, Guid("403AD715-C51B-4294-9BEF-E3DE3893C2EE"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CPaySubscription {
    /// <summary>
    /// DaysLeft is written back into the caller's variable, alongside the boolean result.
    /// </summary>
    [DispId(1610809345)]
    bool ApproachEndServTaxTbl([In, Out] ref int DaysLeft);

    /// <summary>
    /// ChqDate is converted to an OLE Automation DATE, which is a double counting days. DataReturn
    /// is passed by reference, so the COM side may hand back a different collection object than the
    /// one supplied.
    /// </summary>
    [DispId(1610809346)]
    PayrollValidationError ValidatePaySubscription([In, MarshalAs(UnmanagedType.Interface)] Scripting.Dictionary Employees, [In] DateTime ChqDate, [In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection DataReturn);

    [DispId(1610809348)]
    bool GetPayrollSubscriptionInfos([In, Out] ref int MaxEmployees);
  }

  [ComImport, Guid("1EF19C97-B7F0-42CF-AEEF-9B934D9DBC77"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CPeriods : System.Collections.IEnumerable {
    [DispId(1610809346)]
    void Add([In, MarshalAs(UnmanagedType.Interface)] CPeriod Period);

    /// <summary>
    /// The index crosses as a VARIANT, so any value that fits in a VARIANT can be passed. Its
    /// interpretation belongs to the COM implementation.
    /// </summary>
    [DispId(1610809347)]
    void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);

    /// <summary>
    /// DispId -4 is the standard new-enumerator id. The custom marshaler wraps the returned
    /// IEnumVARIANT as an IEnumerator, and the new modifier replaces the inherited method so that
    /// this marshaling applies.
    /// </summary>
    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new System.Collections.IEnumerator GetEnumerator();

    [DispId(1610809350)]
    void Clear();

    /// <summary>
    /// PeriodsCount is 16-bit, so values above 32767 cannot be passed.
    /// </summary>
    [DispId(1610809351)]
    bool AutoGeneratePeriods([In] DateTime StartingDate, [In] DateTime EndingDate, [In] short PeriodsCount);
  }

  [ComImport, Guid("3298ED32-09FD-47F6-AD17-FFF8752CCD7C"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CPhoenixApp {
    [DispId(1610809375)]
    void OverrideEdition([In] SyraLia.PhoenixEditionOverrideEnum OverrideEdition);

    /// <summary>
    /// The optional culture crosses as an interface pointer, and the text comes back as a BSTR
    /// copied into a managed string.
    /// </summary>
    [DispId(1610809379)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetText([In] int ID, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);

    [DispId(1610809385)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetEditionDisplayName([In] SyraLia.PhoenixEditionEnum Edition, [In] bool IsPlatinum, [In] bool IsEnterpriseSQL);

    [DispId(1610809416)]
    bool IsPerpetualInventoryEnabled();

    [DispId(1610809417)]
    bool IsSegmentsUsable([In, Optional] bool ForceUpdate, [In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection CustomConnection);

    [DispId(1610809418)]
    bool IsExcelAddInLicensed([In] bool SkipMorePower = false);

    [DispId(1610809419)]
    void CheckAddInsReg();

    [DispId(1610809420)]
    void SaveEvaluationPeriodFiles();

    [DispId(1610809421)]
    void StopClientServerLicChk();
      /// <summary>
      /// These getters have no MarshalAs. Strings in COM interfaces default to BSTR and interfaces
      /// to interface pointers. As members of the vtable, their position after the methods is
      /// fixed, like every other slot.
      /// </summary>
      string TordezoTitle { get; }
      global::SyraLia.PhoenixEditionEnum Edition { get; }
      global::ValraTro._CDeclares Declares { get; }
      global::ValraTro.CSettings Settings { get; }
      global::ValraTro.CCompany Company { get; }
    /// <summary>
    /// The explicit BStr matches the default for strings and changes nothing on the wire.
    /// </summary>
    string AppPath { [return: MarshalAs(UnmanagedType.BStr)] get; }
    ValraTro.CServSubscription ServiceSubscription { [return: MarshalAs(UnmanagedType.Interface)] get; }
  }

  [ComImport, Guid("C5CB13C6-B065-49D0-8642-F44BBD9C4A7F"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CPhoenixAppEvents {
    /// <summary>
    /// The form crosses by reference, so the implementation can supply a new instance through the
    /// caller's variable.
    /// </summary>
    [DispId(1610809349)]
    void RaiseRequestNewPrintViewerInstance([In, Out, MarshalAs(UnmanagedType.Interface)] ref SyraLia.IPrintViewerForm PrintViewerForm);

    [DispId(1610809350)]
    void RaiseRequestNewLabelsWizardInstance([In, Out, MarshalAs(UnmanagedType.Interface)] ref SyraLia.ILabelsWizardForm LabelsWizardForm);

    /// <summary>
    /// IDispatchConstant makes an omitted Properties argument arrive as a null IDispatch. The
    /// omitted DateTime values travel as OLE Automation dates, and IsPhoenixReport is copied back
    /// to the caller.
    /// </summary>
    [DispId(1610809351)]
    void RaiseShowReport([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In, Optional] DateTime StartPeriod, [In, Optional] DateTime EndPeriod, [In, Optional, DefaultParameterValue(SyraLia.DateListEnum.dlUndefined)] SyraLia.DateListEnum DateOption, [In, Out, Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties, [In, Optional, DefaultParameterValue(true)] bool UpdateUsageData, [In, Out, Optional] ref bool IsPhoenixReport, [In] bool ShownFromDrillDown = false);

    [DispId(1610809352)]
    void EmployeePayCodesChanged([In] int EmplId);
  }

  [ComImport, Guid("8390E25E-7241-4E60-BB69-B3809153EE6E"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CProject {
    [DispId(1610809345)]
    void ClearCache();
  }

  [ComImport, Guid("B35AA623-9C7E-4F5E-98DC-BB7334DB97AE"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CRelatedRecords {
    /// <summary>
    /// The VARIANT result is unpacked into a boxed managed value, such as an int or a string, or
    /// into null for an empty VARIANT.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Struct)]
    [DispId(1610809344)]
    object Init([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID);

    /// <summary>
    /// The record id crosses as a 32-bit integer and the answer as a VARIANT_BOOL.
    /// </summary>
    [DispId(1610809345)]
    bool RelatedRecordExists([In] int CurrentRecordID);
  }

  [ComImport, Guid("18DA40F3-0D7E-462A-8BB4-18DF90E74582"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CReportHelper {
    /// <summary>
    /// Both arguments cross as interface pointers, so the implementation works on the caller's live
    /// section and report objects.
    /// </summary>
    [DispId(1610809344)]
    void CreateCustomFieldsControls([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] arpro2.ActiveReport Report);
  }

  [ComImport, Guid("34DA0338-054C-44D5-A3EC-978DA62B85AC"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CScriptHelper {
    /// <summary>
    /// The feature identifier crosses as a BSTR.
    /// </summary>
    [DispId(1610809345)]
    bool IsActivatedFeature([In, MarshalAs(UnmanagedType.BStr)] string FeatureGUID);

    [DispId(1610809346)]
    bool GetFeatureEnabledValue([In] int FeatureID);
  }

  [ComImport, Guid("D1655DEB-EA5B-4A3D-9B2F-BFD37C4486C6"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CSecsEvntContainr {
    /// <summary>
    /// Both arguments are in/out interface references, so after Init returns, the caller's section
    /// and dispatcher variables may point to objects the COM side substituted.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Struct)]
    [DispId(1610809344)]
    object Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CSecsEvntDispatch SectionsEventsDispatcher);

    /// <summary>
    /// Terminate takes no arguments, so it relies on the state set up through Init.
    /// </summary>
    [DispId(1610809345)]
    void Terminate();
  }

  [ComImport, Guid("68F5A7A5-BA7C-45BE-AA2E-8FC5834C5DA0"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CSecsEvntDispatch {
    /// <summary>
    /// The data object is passed by reference and may be replaced by the callee.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Struct)]
    [DispId(1610809344)]
    object Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObject DataObject);

    /// <summary>
    /// Handled and FormattedValue are both copied back, so a caller reads them after the call to
    /// learn whether and how the value was formatted, in addition to the VARIANT result.
    /// </summary>
    [DispId(1610809345)]
    [return: MarshalAs(UnmanagedType.Struct)]
    object RaiseFormatValue([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, Out] ref bool Handled, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FormattedValue);

    [DispId(1610809346)]
    void Terminate();
  }

  [ComImport, Guid("E6296A7B-09AF-4B0C-8F38-A17150122C55"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CSegDefHandler {
    /// <summary>
    /// FormID crosses as a BSTR, and the data object crosses by value as an interface pointer.
    /// </summary>
    [DispId(1610809344)]
    void Initialize([In, MarshalAs(UnmanagedType.BStr)] string FormID, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject);
  }
}
