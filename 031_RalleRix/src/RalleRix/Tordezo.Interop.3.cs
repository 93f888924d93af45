/*
 * Declares the managed view of COM types from a type library: an action collection interface, a
 * creatable COM class with window-style methods, a utility interface that creates objects from a
 * ProgID string, and many enumerations whose numbers are shared with the unmanaged side. None of
 * the members has a managed body. The runtime's COM interop layer forwards each call to the
 * unmanaged object and converts arguments as the MarshalAs attributes direct. Guids and DispIds
 * bind each type and member to its type-library entry, so changing them or renumbering an enum
 * member breaks that binding. No method is marked PreserveSig, so a failing HRESULT reaches
 * managed callers as an exception, and the declared return type carries the method's out value.
 */
namespace RalleRix {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// Deriving from IEnumerable lets callers use foreach over the COM collection; the DispId(-4)
    /// member below supplies the enumerator the runtime uses.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("48DCCFE0-F6EB-4BBF-A99D-20F01D7BDC63")]
    [TypeLibTypeAttribute(4304)]
    public interface _CActions : System.Collections.IEnumerable {
        
        /// <summary>
        /// Reports its answer through the ref Result flag rather than a return value. Both ref
        /// bools are sent in with the caller's current values and come back possibly changed, so
        /// initialise them before the call and read them afterwards.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void CanExecuteAction(
                        [In] [MarshalAs(UnmanagedType.Interface)] RalleRix.IAction Action, 
                        [In] bool ForceExecutionOnNoRecord, 
                        [In, Out] ref bool AllowBeep, 
                        [In, Out] ref bool Result);
        
        /// <summary>
        /// Hides IEnumerable.GetEnumerator so that this member carries DISPID_NEWENUM (-4) and the
        /// custom marshaler. The marshaler wraps the component's IEnumVARIANT as a .NET
        /// IEnumerator, which is what foreach calls.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(((short)(64)))]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The action is passed by reference in both directions, so after the call the caller's
        /// variable may point at a different IAction than the one it passed in.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        void Add([In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.IAction Action);
        
        /// <summary>
        /// Index is marshaled as a VARIANT, so any value that converts to a VARIANT can be passed.
        /// Which kinds the component accepts is decided on the unmanaged side.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        void RemoveByPtr([In] int Ptr);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.IAction GetActionFromID([In, MarshalAs(UnmanagedType.BStr)] string ID);
        
        /// <summary>
        /// Only Properties is required. From C#, an omitted ref object argument is sent as
        /// Type.Missing, which COM receives as a missing parameter. An omitted
        /// ForceExecutionOnNoRecord is sent as false because of DefaultParameterValue. EventParams
        /// and CustomParams are in/out, so the caller's variables may be replaced on return.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        bool Execute(
                        [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, 
                        [In, Out, Optional()] [MarshalAs(UnmanagedType.IDispatch)] ref object EventParams, 
                        [In, Out, Optional()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.CParameters CustomParams, 
                        [In, DefaultParameterValue(false)] [Optional()] bool ForceExecutionOnNoRecord);
        
        /// <summary>
        /// The bool result comes from the method's retval. A component failure throws an exception
        /// instead of returning false.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        bool ExecuteAction(
                        [In, MarshalAs(UnmanagedType.Interface)] RalleRix.IAction Action, 
                        [In] bool ForceCanExecute);
    }
    
    [GuidAttribute("8C46C881-CE4F-4587-AE7A-0F8FB9F5CAC0")]
    public enum ImportActionEnum {
        
        imaNone = 0,
        
        imaReplace = 1,
        
        imaMerge = 2,
    }
    
    [GuidAttribute("445EB3AB-E754-43B7-92DD-D43F9B0574D6")]
    public enum ImportStatusEnum {
        
        imsUnknown = 0,
        
        imsSuccess = 1,
        
        imsConflict = 2,
        
        imsReject = 3,
        
        imsNoChange = 4,
    }
    
    /// <summary>
    /// A COM class declaration whose methods are all extern, so creating it with new asks COM to
    /// create the component registered under this Guid. Every call then goes to that instance
    /// through the interop layer.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("6E2E74CE-9834-4213-8258-133F6C5CA399")]
    [ClassInterfaceAttribute(((short)(0)))]
    [TypeLibTypeAttribute(((short)(2)))]
    public class IVBContainerClass : _IVBContainer, RalleRix.IVBContainer {
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        public virtual extern void ZOrder(
                        [In, Out, Optional()] [MarshalAs(UnmanagedType.Struct)] ref object Position);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        public virtual extern void Hide();
        
        /// <summary>
        /// Both arguments travel as VARIANTs. When one is omitted from C#, it is sent as
        /// Type.Missing, so the component sees a missing parameter rather than a null or false
        /// value.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        public virtual extern void Show(
                        [In, Optional()] [MarshalAs(UnmanagedType.Struct)] object Modal, 
                        [In, Optional()] [MarshalAs(UnmanagedType.Struct)] object Owner);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        public virtual extern void Load();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        public virtual extern void Unload();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        public virtual extern void SetFocus();
        
        /// <summary>
        /// Takes a BStr Key argument, as RestoreWindowSettings does.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        public virtual extern void SaveWindowSettings([In, MarshalAs(UnmanagedType.BStr)] string Key);
        
        /// <summary>
        /// InitialHeight and InitialWidth carry Optional without a DefaultParameterValue. When C#
        /// omits them, it passes default(float), which is 0, so the component gets 0 for a
        /// dimension the caller left out.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809372)]
        public virtual extern void RestoreWindowSettings(
                        [In, MarshalAs(UnmanagedType.BStr)] string Key, 
                        [In, Optional()] float InitialHeight, 
                        [In, Optional()] float InitialWidth);
        
        /// <summary>
        /// Width is passed by reference and may be changed on return, in addition to the float the
        /// method returns. FromScale and ToScale are VARIANTs that are Type.Missing when omitted.
        /// ScaleY follows the same pattern for heights.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809373)]
        public virtual extern float ScaleX(
                        [In, Out] ref float Width, 
                        [In, Out, Optional()] [MarshalAs(UnmanagedType.Struct)] ref object FromScale, 
                        [In, Out, Optional()] [MarshalAs(UnmanagedType.Struct)] ref object ToScale);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        public virtual extern float ScaleY(
                        [In, Out] ref float Height, 
                        [In, Out, Optional()] [MarshalAs(UnmanagedType.Struct)] ref object FromScale, 
                        [In, Out, Optional()] [MarshalAs(UnmanagedType.Struct)] ref object ToScale);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        public virtual extern void Refresh();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809376)]
        public virtual extern float TextWidth([In, MarshalAs(UnmanagedType.BStr)] string str);
    }
    
    [GuidAttribute("F950A250-88E7-4E27-91B3-4E7A163F6484")]
    public enum MessengerNewMessageNotificationEnum {
        
        mnmnShowMessage = 0,
        
        mnmnMinimized = 1,
        
        mnmnNotification = 2,
        
        mnmnSystemTray = 3,
    }
    
    [GuidAttribute("BCAAA785-AEB6-43D9-B76D-A1F1446F4DB3")]
    public enum ModulesSortMember {
        
        msmCaption = 0,
    }
    
    /// <summary>
    /// Values are Windows locale identifiers, so for example new
    /// CultureInfo((int)LocaleIdEnum.lcidEnglishUnitedStates) yields the en-US culture. lcidUnknown
    /// (0) is not a usable LCID for that constructor. The members are not declared in numeric
    /// order.
    /// </summary>
    [GuidAttribute("FABDF194-986B-4E46-95CD-2AAAC2DD6B63")]
    public enum LocaleIdEnum {
        
        lcidUnknown = 0,
        
        lcidEnglishCanada = 4105,
        
        lcidEnglishUnitedStates = 1033,
        
        lcidEnglishAustralia = 3081,
        
        lcidFrenchCanada = 3084,
        
        lcidSpanishMexico = 2058,
    }
    
    /// <summary>
    /// No member has the value 0, so default(LanguageResultFormatEnum) is not a named member.
    /// </summary>
    [GuidAttribute("A3C86F2C-E5C0-4818-A9F9-9EEDCE0DFE70")]
    public enum LanguageResultFormatEnum {
        
        rtfStandard = 1,
        
        rtfLangXML = 2,
    }
    
    [GuidAttribute("7940F1FC-7A75-4DB4-A4AA-8F04E7BCC810")]
    public enum ParameterEditTypeEnum {
        
        etText = 0,
        
        etValueList = 1,
        
        etNumber = 2,
        
        etCheckBox = 3,
        
        etCustom = 4,
        
        etDateTime = 5,
        
        etFolder = 6,
        
        etFile = 7,
        
        etMemo = 8,
        
        etCurrency = 9,
        
        etInteger = 10,
        
        etPassword = 11,
        
        etNumericString = 12,
    }
    
    [GuidAttribute("7F622839-A947-4ECE-8D28-BBEABE924714")]
    public enum ParameterSourceTypeEnum {
        
        pstTable = 0,
        
        pstRegistry = 1,
        
        pstVirtual = 2,
        
        pstSetting = 3,
    }
    
    [GuidAttribute("3D2FFF5A-A4AE-46A1-A9D2-A7432FCEA3E9")]
    public enum PermissionTypeEnum {
        
        bptPermUser = 0,
        
        bptMember = 1,
        
        bptSection = 2,
        
        bptControl = 3,
    }
    
    [GuidAttribute("3C9D6B81-AB92-4B3B-AF0E-08723C19E678")]
    public enum PermissionsItemTypeEnum {
        
        pitUserPermissions = 0,
        
        pitUserPermissionsCache = 1,
        
        pitUserRoles = 2,
        
        pitRoleCount = 3,
    }
    
    /// <summary>
    /// No member has the value 0, so default(RecordActionEnum) and an uninitialised field of this
    /// type are not named members; Enum.IsDefined returns false for them.
    /// </summary>
    [GuidAttribute("A354AA45-518C-4EE8-A047-031DB6CE0F09")]
    public enum RecordActionEnum {
        
        racInsert = 1,
        
        racUpdate = 2,
        
        racDelete = 3,
    }
    
    [GuidAttribute("7696A3B6-1867-4260-B79F-BEE0255ADCB6")]
    public enum RecordStatusEnum {
        
        rsNone = 0,
        
        rsResolved = 1,
        
        rsDiscarded = 2,
    }
    
    /// <summary>
    /// scoCancel is 0 and therefore the default value of an unset SelectCompanyOptionEnum. scoSkip
    /// is the one negative member.
    /// </summary>
    [GuidAttribute("4977D490-E57F-47BF-92A4-82EF50C30540")]
    public enum SelectCompanyOptionEnum {
        
        scoSkip = -1,
        
        scoCancel = 0,
        
        scoOpenDemo = 1,
        
        scoNewCompany = 2,
        
        scoExistingCompany = 3,
        
        scoRecentCompany = 4,
        
        scoConvertCompany = 5,
    }
    
    [GuidAttribute("05AEBDB5-BE0D-4A09-A8AD-0A338D26979A")]
    public enum StringFormatEnum {
        
        sfDefault = 0,
        
        sfSQL = 1,
        
        sfVBScript = 2,
        
        sfSQLNoEnclosing = 3,
        
        sfVBScriptNoEnclosing = 4,
        
        sfSQLExpression = 5,
    }
    
    /// <summary>
    /// Its scoDefault member shares the sco prefix with SelectCompanyOptionEnum, but C# scopes enum
    /// members by type, so the names do not clash.
    /// </summary>
    [GuidAttribute("E5E35538-089F-4178-A2F1-9EEA279822A6")]
    public enum SubSectionCachingOptionEnum {
        
        scoDefault = 0,
        
        scoForceRowMode = 1,
        
        scoForceTableMode = 2,
    }
    
    /// <summary>
    /// After sasSuccess (0), the values are distinct powers of two, so several can be combined and
    /// tested bitwise. For example, sasInvalidUser | sasInvalidDbUser is 6, and (status &amp;
    /// sasInvalidDbUser) != 0 detects the second one. The enum has no [Flags] attribute, so
    /// ToString on that combination prints "6" rather than member names.
    /// </summary>
    [GuidAttribute("D750AB15-09E9-4490-A000-4A92640298DB")]
    public enum SyncActivationStatusEnum {
        
        sasSuccess = 0,
        
        sasUnknown = 1,
        
        sasInvalidUser = 2,
        
        sasInvalidDbUser = 4,
        
        sasInCompatibleDbVersion = 8,
        
        sasInCompatibleDblevel = 16,
        
        sasDbTrackChangesFailed = 32,
        
        sasFieldsCreationFailed = 64,
        
        sasTableTrackChangesFailed = 128,
        
        sasTriggerCreationFailed = 256,
        
        sasUnicityMemberIndexCreationFailed = 512,
    }
    
    [GuidAttribute("9A74E5E8-99EB-4A83-8A36-A67FFE3338C7")]
    public enum SyncConflictActionEnum {
        
        scaNone = 0,
        
        scaApplySource = 1,
        
        scaApplyCurrent = 2,
        
        scaApplyMerge = 3,
    }
    
    /// <summary>
    /// The values jump from 4 to sdrUndefined at 9, so 5 through 8 are unnamed.
    /// </summary>
    [GuidAttribute("E492FB05-0760-46A0-9F94-376C2426BFA5")]
    public enum SyncDataRetentionDelayEnum {
        
        sdrOneWeek = 0,
        
        sdrOneMonth = 1,
        
        sdrThreeMonth = 2,
        
        sdrSixMonth = 3,
        
        sdrOneYear = 4,
        
        sdrUndefined = 9,
    }
    
    /// <summary>
    /// sdsfUseDefault, sdsfRelationSource and sdsfCurrentSource are 1, 2 and 4, so they can be
    /// OR-ed together. sdsfNoFilter is 0 and cannot be detected with a bitwise AND test.
    /// </summary>
    [GuidAttribute("73F9E969-75B0-4E80-8F23-E6923E0A587D")]
    public enum SyncDataSourceFilterEnum {
        
        sdsfNoFilter = 0,
        
        sdsfUseDefault = 1,
        
        sdsfRelationSource = 2,
        
        sdsfCurrentSource = 4,
    }
    
    [GuidAttribute("DCB50537-B175-428F-85E9-DA52F55FF111")]
    public enum SyncFileSizeEnum {
        
        sfsAuto = 0,
        
        sfsSmall = 1,
        
        sfsMedium = 2,
        
        sfsLarge = 3,
    }
    
    [GuidAttribute("59065C2D-E2CB-4552-8472-AC61E470F862")]
    public enum SyncLogResultEnum {
        
        slrNone = 0,
        
        slrExportStart = 1,
        
        slrExportSuccess = 2,
        
        slrExportFailed = 3,
        
        slrExportCreatedFile = 4,
        
        slrImportStart = 5,
        
        slrImportSuccess = 6,
        
        slrImportFailed = 7,
        
        slrImportDatabaseInvalid = 8,
        
        slrImportTrxSuccess = 9,
        
        slrImportTrxConflict = 10,
        
        slrImportTrxReject = 11,
        
        slrImportFileSuccess = 12,
        
        slrExportPathNotFound = 13,
    }
    
    [GuidAttribute("4A015F73-AE5B-474C-AB69-D4E73BF3757E")]
    public enum SyncRecordActionEnum {
        
        sraNone = 0,
        
        sraAddUpdate = 1,
        
        sraDelete = 2,
    }
    
    [GuidAttribute("F3A13367-7286-4BC4-8A45-89907114F1CF")]
    public enum SyncRelationDataObjectState {
        
        srdosNotInitialized = 0,
        
        srdosExcluded = 1,
        
        srdosIncluded = 2,
        
        srdosResendAll = 3,
        
        srdosMixed = 4,
    }
    
    [GuidAttribute("AD1F6120-A6F9-4957-B734-1AB5DD7528B1")]
    public enum SyncRelationDataObjectType {
        
        srdotNone = 0,
        
        srdotMaintenance = 1,
        
        srdotTransaction = 2,
        
        srdotNotDefined = 3,
        
        srdotRequired = 4,
    }
    
    [GuidAttribute("40388B88-55C7-4284-AF9A-EDAFBC1A79F4")]
    public enum SyncRelationshipEnum {
        
        srNone = 0,
        
        srChild = 1,
        
        srParent = 2,
    }
    
    /// <summary>
    /// Numbering skips 12. A raw 12 cast to this type is not a named member, and Enum.IsDefined
    /// returns false for it.
    /// </summary>
    [GuidAttribute("1D5D4B26-78CD-4AF0-8A3D-539CF39F4FE1")]
    public enum SyncResultEnum {
        
        srSuccess = 0,
        
        srUnknown = 1,
        
        srSyncNotActivated = 2,
        
        srSyncRelationInactive = 3,
        
        srSyncRelationInvalid = 4,
        
        srSyncParentRelationUninitialized = 5,
        
        srInvalidSignature = 6,
        
        srInvalidContent = 7,
        
        srInvalidDatabaseSignature = 8,
        
        srPostSyncActionsFailed = 9,
        
        srCannotCreateFolder = 10,
        
        srTransactionInProgress = 11,
        
        /// <summary>
        /// Has the same number, 13, as SyncLogResultEnum.slrExportPathNotFound, but the two types
        /// are distinct and need an explicit cast to compare.
        /// </summary>
        srExportPathNotFound = 13,
    }
    
    [GuidAttribute("9D4576A6-1955-4A78-B7A9-74091BF6CF17")]
    public enum SyncStatusEnum {
        
        synNone = 0,
        
        synUninitialized = 1,
        
        synInitializing = 2,
        
        synInitialized = 3,
    }
    
    [GuidAttribute("B418C854-416D-4562-AAA5-3D1D2A190962")]
    public enum SyncTrackChangesStatusEnum {
        
        stcsUnknown = 0,
        
        stcsActivated = 1,
        
        stcsDeactivated = 2,
    }
    
    /// <summary>
    /// The result is marshaled from IDispatch, so callers reach its members by casting to a COM
    /// interface or through late binding such as dynamic.
    /// </summary>
    [ComImportAttribute()]
    [TypeLibTypeAttribute(4304)]
    [GuidAttribute("4EF22265-7982-4A28-A2E7-55802EC66922")]
    public interface _CAddonUtils {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateObject([In, MarshalAs(UnmanagedType.BStr)] string sProgId);
    }
    
    /// <summary>
    /// After scrEqual (0), each member is a distinct power of two from 1 through 131072, so one
    /// result can report several mismatches at once. For example, scrDBVersionMismatch |
    /// scrEditionMismatch is 24. Test single conditions with (result &amp; scrAddonsMismatch) != 0,
    /// and treat only exactly 0 as equal. Without [Flags], ToString of a combined value prints the
    /// number.
    /// </summary>
    [GuidAttribute("9CF8C44F-68FF-4566-80E0-B11C151DC923")]
    public enum SignatureCompareResult {
        
        scrEqual = 0,
        
        scrStructuralCheckSumMismatch = 1,
        
        scrSystemDBVersionMismatch = 2,
        
        scrSystemObjectsVersionMismatch = 4,
        
        scrDBVersionMismatch = 8,
        
        scrEditionMismatch = 16,
        
        scrHomeCurrencyCodeMismatch = 32,
        
        scrMultiWarehouseActivatedMismatch = 64,
        
        scrSegmentationActivatedMismatch = 128,
        
        scrAccountChartTypeMismatch = 256,
        
        scrInventoryAdjustGLMismatch = 512,
        
        scrCostCalculationMethodMismatch = 1024,
        
        scrMultiCurrencyPayrollMismatch = 2048,
        
        scrAddonsMismatch = 4096,
        
        scrUse6DigitAccountsMismatch = 8192,
        
        scrCustAgingAccountMismatch = 16384,
        
        scrSuppAgingAccountMismatch = 32768,
        
        scrPartnerGuidMismatch = 65536,
        
        srcPartnerGuidAlreadyAssigned = 131072,
    }
}
