/*
 * Declares managed COM interop interfaces so .NET code can call objects exposed by a COM library.
 * They cover data-object collections and helpers, deferred activation, segment handling, feature
 * and license queries, date filters, journal adjustments and ledger entries. Each interface is
 * bound by its Guid to a COM interface, and the runtime supplies every method body by forwarding
 * the call to the native object. The MarshalAs attributes make strings travel as BSTR, object
 * parameters as VARIANT and decimal amounts as COM currency. These dual interfaces are called
 * through the vtable, so member declaration order must match the native layout.
 */
namespace ValraTro
{
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Collection interface over CDataObjOutlook items. Inheriting IEnumerable lets foreach walk
    /// it, with enumeration rebound to the COM enumerator below.
    /// </summary>
    [ComImport, Guid("0D0165C5-B7CE-481E-B2A6-ACF98B369F34"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CDataObjOutlooks : IEnumerable
    {
        /// <summary>
        /// The custom marshaler wraps the IEnumVARIANT that COM returns in a managed IEnumerator.
        /// DispId -4 is the standard COM new-enum id. Declaring it new hides
        /// IEnumerable.GetEnumerator, so foreach over this interface always goes through the native
        /// enumerator.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// Index is marshaled as a VARIANT, so any boxed value can be passed; nothing on the
        /// managed side checks its type before the call.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Exists([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Nothing is returned, so a native failure reaches the caller only as a COMException
        /// raised from the failing HRESULT. This holds for every method in these interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        void Save();
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CheckAndSetObjectsIsInstalled();
        /// <summary>
        /// Takes the same object-typed index as Exists and returns a single item.
        /// </summary>
        global::ValraTro.CDataObjOutlook this[object Index] { get; }
    }

    [ComImport, Guid("7A683361-28B6-470B-8629-F3158F6948FF"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CDataObjOutlook
    {
        /// <summary>
        /// Read-only here because no setter is declared.
        /// </summary>
        bool IsInstalled { get; }
        /// <summary>
        /// get_Section and set_Section share DispId 0x68030000, so COM treats them as the get and
        /// put halves of one Section property; they are exposed as plain methods, not a C#
        /// property.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x68030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        EvmeVio.ISection get_Section();

        /// <summary>
        /// The section goes by reference, so after the call the caller's variable may hold a
        /// different ISection than the one passed in.
        /// </summary>
        [DispId(0x68030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_Section([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection p0);

        /// <summary>
        /// Same by-reference passing as set_Section: the native side can replace the caller's
        /// Section object.
        /// </summary>
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Click([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection Section);

        /// <summary>
        /// The XML text is marshaled as a BSTR.
        /// </summary>
        [DispId(0x6003000f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool LoadFromXML([In, MarshalAs(UnmanagedType.BStr)] string XML);

        /// <summary>
        /// The marshaler converts the returned BSTR into a managed string and frees the native
        /// buffer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60030010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string LoadActionsAndSaveToXML();

        /// <summary>
        /// Unlike the collection's Save, this one returns a bool.
        /// </summary>
        [DispId(0x60030011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Save();

        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030012)]
        string SaveToXML();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030013)]
        void DeleteRecord();
        /// <summary>
        /// The path is passed as a BSTR; the managed side does no checking of the file.
        /// </summary>
        [DispId(0x60030014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ImportFile([In, MarshalAs(UnmanagedType.BStr)] string File);

        /// <summary>
        /// Takes the same single path argument as ImportFile.
        /// </summary>
        [DispId(0x60030015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ImportFileAndSave([In, MarshalAs(UnmanagedType.BStr)] string File);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030016)]
        bool ExportToFile([In, MarshalAs(UnmanagedType.BStr)] string File);

        /// <summary>
        /// Takes a CDataObjOutlook, passed to COM as an interface pointer.
        /// </summary>
        [DispId(0x60030019), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetActions([In, MarshalAs(UnmanagedType.Interface)] CDataObjOutlook DataObjOutlook);
        /// <summary>
        /// Name, SectionName and Hidden are read-only here; no setters are declared.
        /// </summary>
        string Name { get; }
        string SectionName { get; }
        bool Hidden { get; }
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("70362EF7-AAC8-482A-BA67-DD3DFF61D6ED")]
    public interface _CDataObjectHelper
    {
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HandleDataObjectLoaded([In, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject);
        [DispId(0x60030014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsHeaderDataSet([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet Dataset);
        /// <summary>
        /// Field and Description are in/out, so the native side may overwrite both caller
        /// variables. PrefixFieldName is true when omitted, and the optional DataType ref can carry
        /// a data type back.
        /// </summary>
        [DispId(0x60030015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool GetFieldDescriptionDataLib([In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CField Field, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Description, [In, Optional, DefaultParameterValue(true)] bool PrefixFieldName, [In, Optional, Out] ref EvmeVio.DataTypeEnum DataType);

        /// <summary>
        /// Same shape as GetFieldDescriptionDataLib, but the field is an ADODB.Field from the ADO
        /// library.
        /// </summary>
        [DispId(0x60030016), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool GetFieldDescriptionADO([In, Out, MarshalAs(UnmanagedType.Interface)] ref ADODB.Field Field, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Description, [In, Optional, DefaultParameterValue(true)] bool PrefixFieldName, [In, Optional, Out] ref EvmeVio.DataTypeEnum DataType);
        /// <summary>
        /// Names the field by table and field strings instead of a field object; PrefixFieldName
        /// has no default here and must be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030017)]
        bool GetFieldDescription([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In, MarshalAs(UnmanagedType.BStr)] string FieldName, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Description, [In] bool PrefixFieldName, [In, Optional, Out] ref EvmeVio.DataTypeEnum DataType);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001F)]
        void ClearDataObjectUsedCache();
        /// <summary>
        /// Takes the data-object id and returns a string, both as BSTR.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030020)]
        string IsDataObjectUsed_QueryPattern([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID);
        [DispId(0x60030021), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetWarehouseDataObjectHidden([In, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030022)]
        void SetCurrencyDataObjectHidden([In, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject);
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("CF0B6603-874E-4781-A439-52F80D8FDF1A")]
    public interface _CDefActivator
    {
        /// <summary>
        /// DeferredObject is marshaled as IDispatch, so it must be reachable through that
        /// interface. ActivationDelay is 1000 when omitted; C# bakes that default into each call
        /// site at compile time, so changing it affects only recompiled callers.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddObject([In, MarshalAs(UnmanagedType.IDispatch)] object DeferredObject, [In] int ActivationDelay = 1000);
    }

    [ComImport, ComConversionLoss, Guid("A53E8484-0902-4334-87E2-2BEA78E00A36"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CDefSegHandler
    {
        /// <summary>
        /// KeepDefautSegmentEvent is false when omitted.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IgnoreSectionEvents([In, MarshalAs(UnmanagedType.BStr)] string SectionName, [In] bool Value, [In] bool KeepDefautSegmentEvent = false);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
        bool IsSectionEventsIgnored([In, MarshalAs(UnmanagedType.BStr)] string SectionName);
        /// <summary>
        /// The returned segment container arrives as an interface pointer wrapped for managed use.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        CSegmentContainer AddSegmentContainer([In, MarshalAs(UnmanagedType.BStr)] string SectionName, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember SegmentMember);
        /// <summary>
        /// DetailRow is 0 when omitted; ShowDefaultSegmentDetail uses the same default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        void SetDefaultSegment([In, MarshalAs(UnmanagedType.BStr)] string SectionName, [In] int DetailRow = 0);
        /// <summary>
        /// DataValidationError is by reference, so the native side can return an error object
        /// alongside the bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        bool Validate([In, MarshalAs(UnmanagedType.BStr)] string SectionName, [In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);

        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDefaultSegmentDetail([In, MarshalAs(UnmanagedType.BStr)] string SectionName, [In] int DetailRow = 0);
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetDefaultSegment();
        /// <summary>
        /// SegmentDefs is optional and marshaled as an interface pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        string GetAllowedSegmentValues([In] bool ForDetailSection, [In, Optional, MarshalAs(UnmanagedType.Interface)] CSegmentDefs SegmentDefs);
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("395FFE6C-F4EB-4FE7-92E5-2790E04E146D")]
    public interface _CFeatureHelper
    {
        /// <summary>
        /// Connection is optional; IDispatchConstant marks its omitted default as a dispatch-typed
        /// constant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        bool IsActivatedFeature([In, MarshalAs(UnmanagedType.BStr)] string FeatureGUID, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] SysaFen.CConnection Connection);

        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasValidLicense([In, MarshalAs(UnmanagedType.BStr)] string FeatureGUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
        bool LoadMasterFeatureStructure([In, MarshalAs(UnmanagedType.BStr)] string StructureFilename);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        void SetFeatureActivation([In, MarshalAs(UnmanagedType.BStr)] string FeatureGUID, [In] bool NewState);
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("52392155-DCE7-49C1-86F7-A03571BAF46C")]
    public interface _CFeatures
    {
        /// <summary>
        /// DateTime is marshaled as an OLE Automation DATE, which covers only years 100 through
        /// 9999.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        DateTime GetExpirationDateFromGuid([In, MarshalAs(UnmanagedType.BStr)] string GUID);

        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetPayrollEmployeeCount();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
        DateTime GetPayrollExpirationDate();
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetWTSLicenseCount();
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsCCQPayrollLicensed();
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsCashierLicensed();
        /// <summary>
        /// The optional ExpirationDate ref can receive a date written by the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        bool IsDWanLicensed([In, Out, Optional] ref DateTime ExpirationDate);
        /// <summary>
        /// CanRefreshLicence has no explicit default, so an omitted argument is passed as false.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsDirectDepositLicensed([In, Optional] bool CanRefreshLicence);
        /// <summary>
        /// Same optional flag as IsDirectDepositLicensed, false when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        bool IsAdvancedDirectDepositLicensed([In, Optional] bool CanRefreshLicence);
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsAutoTaskLicenced();
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsBatchEmailLicensed();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        bool IsGEFLicensed();
        /// <summary>
        /// ExpressOnly is an optional in/out flag the native side can set alongside the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        bool IsSQLServerConnectionsLicensed([In, Out, Optional] ref bool ExpressOnly);
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("1A4369DE-EDD6-4FD6-8160-87915839E280")]
    public interface _CFilterUtils
    {
        /// <summary>
        /// Returns a VBA.Collection. AddSeparators defaults to false and ShowAllPeriodValue to
        /// true.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        VBA.Collection GetDateOptions([In] bool AddSeparators = false, [In] bool ShowAllPeriodValue = true);
        /// <summary>
        /// CurrentDateFrom goes in by value, while CurrentDateTo, DateFrom and DateTo are in/out,
        /// so the native side can write new values into all three caller variables.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
        void GetDates([In] SyraLia.DateListEnum DateListIndex, [In] DateTime CurrentDateFrom, [In, Out] ref DateTime CurrentDateTo, [In, Out] ref DateTime DateFrom, [In, Out] ref DateTime DateTo);
    }

    [ComImport, Guid("27AAAE5C-7B56-4E8B-B88B-D7840F547E0A"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CGJAdjustments
    {
        /// <summary>
        /// Both strings have declared defaults, so either may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        bool Initialize([In, MarshalAs(UnmanagedType.BStr)] string strSource = "", [In, MarshalAs(UnmanagedType.BStr)] string strComment = "");

        /// <summary>
        /// The four balances are marshaled as COM currency, a 64-bit integer scaled by 10,000:
        /// 12.3456 travels as 123456. A decimal outside that range cannot be converted, and the
        /// call fails before reaching native code.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CreateAdjustment([In] int ExAcctId, [In] DateTime AdjustmentDate, [In, MarshalAs(UnmanagedType.Currency)] decimal OldBalance, [In, MarshalAs(UnmanagedType.Currency)] decimal NewBalance, [In, MarshalAs(UnmanagedType.Currency)] decimal OldForeignBalance, [In, MarshalAs(UnmanagedType.Currency)] decimal NewForeignBalance, [In] int ExCurrencyId, [In] int ExSegmentId, [In] int ExProjId);
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool SaveAdjustment();
    }

    [ComImport, Guid("D4503A14-BD8E-4456-874E-88D6D2693561"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CGLEntry
    {
        /// <summary>
        /// ExchangeRate is exposed as a VARIANT through three accessors that share DispId
        /// 0x4003000d.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x4003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        object get_ExchangeRate();

        /// <summary>
        /// let_ is the VB Property Let form, used for value assignment; set_ below is Property Set,
        /// used when assigning an object reference.
        /// </summary>
        [DispId(0x4003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void let_ExchangeRate([In, MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);

        [DispId(0x4003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_ExchangeRate([In, MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);

        /// <summary>
        /// Returns a CGLEntry through an interface pointer wrapped for managed use.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        CGLEntry Clone();
    }
}
