/*
 * Declares COM interfaces that managed code uses to call into objects implemented outside .NET;
 * none of them holds managed state or logic. Each method is marked InternalCall, so the runtime
 * forwards the call through the COM interface instead of running a C# body. Each method's DispId
 * fixes the dispatch identifier it is called by. Arguments cross the boundary as BSTR strings,
 * VARIANTs (object with Struct), CURRENCY values, IDispatch or interface pointers, and
 * VBA.Collection objects. Parameters marked In and Out are written back to the caller after the
 * call returns.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ValraTro {
    [ComImport]
    [TypeLibType(4304)]
    [Guid("3A1F1CF4-5100-40EC-8735-5ACDBAC10DA3")]
    public interface _CSegmentAddWiz {
        /// <summary>
        /// The form argument crosses as an interface pointer, and the bool result comes straight
        /// from the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        bool Display([In] [MarshalAs(UnmanagedType.Interface)] ISegmentAddWiz SegmentAddZizForm);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void OnSegmentDefOrderChange();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        bool SaveChanges();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void CancelChanges();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void Expand([In] [MarshalAs(UnmanagedType.IDispatch)] object Node);

        /// <summary>
        /// Both shorts are passed by reference in and out, so the callee can rewrite the key code
        /// or shift state and the caller's variables hold those values after the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        void KeyUp([In] [Out] ref short KeyCode, [In] [Out] ref short Shift);

        /// <summary>
        /// Coordinates travel as 32-bit floats by reference, so the caller must pass float
        /// variables, not literals or doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void MouseUp(
            [In] [Out] ref short Button,
            [In] [Out] ref short Shift,
            [In] [Out] ref float X,
            [In] [Out] ref float Y);

        /// <summary>
        /// Node is marshaled as IDispatch, so a managed object passed here is exposed to the callee
        /// through a COM-callable wrapper and must support late-bound dispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        void NodeCheck([In] [MarshalAs(UnmanagedType.IDispatch)] object Node);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("0D15D0F7-C498-401C-BED0-F96914E24661")]
    public interface _CSegmentAutoAdd {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        bool CreateSegments();
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("444B5D92-A42E-4460-A812-D3AFC8500B2C")]
    public interface _CSegmentContainer {
        /// <summary>
        /// The enum argument crosses as its underlying integer value, so only values the callee
        /// recognizes have meaning.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        void AddSegmentDefSection([In] SegmentDefSectionTypeEnum SectionType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        void AddValueChangeMember([In] [MarshalAs(UnmanagedType.BStr)] string MemberName);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("AD22BE91-6D5C-48FA-AACE-A6965E12F6CB")]
    public interface _CSegmentDefOrder {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        void CommitSegmentDefOrder();

        /// <summary>
        /// The order comes back as a VBA.Collection interface pointer. SetOrderByID accepts the
        /// same collection type, so a collection read here can be passed back to it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VBA.Collection GetOrderByID();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        void SetOrderByID([In] [MarshalAs(UnmanagedType.Interface)] VBA.Collection Order);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("BCBF8FCE-5FC8-4662-8880-EF43084812BC")]
    public interface _CSegmentDefRules {
        /// <summary>
        /// C# callers may omit DefaultSegment and IsDetail, which then pass false.
        /// DataValidationError is by reference, so the callee can hand back a different error
        /// object in the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        bool ValidateSegmentFromAccount(
            [In] int AccountID,
            [In] int SegmentId,
            [In] [Out] [MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError,
            [In] bool DefaultSegment = false,
            [In] bool IsDetail = false);

        /// <summary>
        /// SegmentId defaults to 0 and the two flags to false when omitted. The definitions travel
        /// as a VBA.Collection interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        bool ValidateSegmentDefinitions(
            [In] int AccountID,
            [In] [MarshalAs(UnmanagedType.Interface)] VBA.Collection SegmentDefinitions,
            [In] [Out] [MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError,
            [In] bool DefaultSegment = false,
            [In] int SegmentId = 0,
            [In] bool IsDetail = false);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("D196CE78-A29B-42F4-A650-B143EC2ACC20")]
    public interface _CSegmentDefs {
        /// <summary>
        /// UseRule defaults to false. SectionType has no stated default, so omitting it in C#
        /// passes the enum's zero value. SecionValue is by reference and can be changed by the
        /// callee.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void InitializeDefaultSegmentDefinitions(
            [In] [MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet Dataset,
            [In] [Optional] [DefaultParameterValue(false)] bool UseRule,
            [In] [Optional] SegmentDefSectionTypeEnum SectionType,
            [In] [Out] [Optional] ref int SecionValue);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("D739DC6E-0847-4DD5-9202-634BB93B8955")]
    public interface _CSelectSegment {
        /// <summary>
        /// Four arguments are by reference and may be rewritten: the display text, the selected
        /// collection, the none-filter flag and, when given, SegmentDefOrder and SegmentOption. The
        /// two bool options default to false when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        bool ShowSegmentSelector(
            [In] SegmentFilterDisplayEnum SegmentFilterDisplay,
            [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string SegmentDefinitionsDisplay,
            [In] [Out] [MarshalAs(UnmanagedType.Interface)] ref VBA.Collection SelectedSegments,
            [In] [Out] ref bool NoneSegmentFilter,
            [In] [Optional] [DefaultParameterValue(false)] bool UseShowFilterOption,
            [In] [Out] [Optional] [MarshalAs(UnmanagedType.Interface)] ref CSegmentDefOrder SegmentDefOrder,
            [In] [Optional] [DefaultParameterValue(false)] bool ShowSegmentOption,
            [In] [Out] [Optional] ref SegmentDisplayOptionEnum SegmentOption);

        /// <summary>
        /// The input selection and flag are read-only, while the inversion collection, its none
        /// flag and the display string are returned through the by-reference parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void InverseSegmentSelection(
            [In] [MarshalAs(UnmanagedType.Interface)] VBA.Collection SegmentSelection,
            [In] bool NoneSegmentSelection,
            [In] [Out] [MarshalAs(UnmanagedType.Interface)] ref VBA.Collection SegmentInversion,
            [In] [Out] ref bool NoneSegmentInversion,
            [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string SegmentDisplay);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("70BAF8A6-95E7-47D3-8D2F-85D6E7D7A14C")]
    public interface _CSendEmail {
        /// <summary>
        /// When omitted, HTMLMessage, IgnoreErrors, ShowDocumentToPrint and DisplayMailItem pass
        /// false, and EditorCaption passes an empty string. DocumentToPrint is in/out with a
        /// default of false. MailToPartnerId and MailToPartnerType have no stated default, so
        /// omitting them passes 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        bool SendEmail(
            [In] bool ShowEditor,
            [In] [MarshalAs(UnmanagedType.BStr)] string MailFrom,
            [In] [MarshalAs(UnmanagedType.BStr)] string MailTo,
            [In] [MarshalAs(UnmanagedType.BStr)] string Subject,
            [In] [MarshalAs(UnmanagedType.BStr)] string Message,
            [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string MailCC,
            [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string MailBCC,
            [In] [Optional] [DefaultParameterValue(false)] bool HTMLMessage,
            [In] [Optional] [DefaultParameterValue(false)] bool IgnoreErrors,
            [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string Attachments,
            [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string AttachmentsName,
            [In] [Optional] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string EditorCaption,
            [In] [Optional] [DefaultParameterValue(false)] bool ShowDocumentToPrint,
            [In] [Out] [Optional] [DefaultParameterValue(false)] ref bool DocumentToPrint,
            [In] [Optional] [MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture,
            [In] [Optional] [DefaultParameterValue(false)] bool DisplayMailItem,
            [In] [Optional] int MailToPartnerId,
            [In] [Optional] short MailToPartnerType);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("29BBE9F0-883E-441B-97D3-7013C1EEE66E")]
    public interface _CServSubscription {
        /// <summary>
        /// All three strings are by-reference BSTRs, so the callee returns its values by
        /// overwriting the caller's variables, not through a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void RetreiveWebServiceInformations(
            [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string URL,
            [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string ServiceName,
            [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Port);

        /// <summary>
        /// One BSTR goes in and a new BSTR comes back. The input string is not modified.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CryptStringForWebService([In] [MarshalAs(UnmanagedType.BStr)] string Value);

        /// <summary>
        /// A read-only property with no DispId or InternalCall attribute, whose getter returns an
        /// interface pointer to the object described by CCustomerInformations.
        /// </summary>
        CCustomerInformations CustomerInformations { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// The customer's service subscription: whether the Software Assurance plan is held and
    /// whether it has expired.
    /// </summary>
    [ComImport]
    [TypeLibType(4304)]
    [Guid("6A1F2C7E-5B0D-4E0B-9C7A-3F2E8D1B4C55")]
    public interface CCustomerInformations {
        bool HasSoftwareAssurance { get; }
        bool SoftAssPlanExpired { get; }
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("7E26DA8C-9A5B-4476-9646-FF71F95AA617")]
    public interface _CSettings {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void DeleteSetting(
            [In] [MarshalAs(UnmanagedType.BStr)] string Section,
            [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string Key);

        /// <summary>
        /// The value comes back as a VARIANT boxed in object, so the caller must cast it to
        /// whatever type the setting actually holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetSetting([In] DynaPhoenixAppSettings Setting);

        /// <summary>
        /// Value is sent as a VARIANT, so any boxed primitive or string can be passed. The bool
        /// result is returned by the callee.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        bool LetSetting(
            [In] DynaPhoenixAppSettings Setting,
            [In] [MarshalAs(UnmanagedType.Struct)] object Value);

        /// <summary>
        /// IsBoolean and UseDBKey default to false. Default has no stated value, so omitting it
        /// passes Type.Missing, which COM receives as a missing-parameter VARIANT rather than null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetCustomSetting(
            [In] [MarshalAs(UnmanagedType.BStr)] string Section,
            [In] [MarshalAs(UnmanagedType.BStr)] string Key,
            [In] [Optional] [DefaultParameterValue(false)] bool IsBoolean,
            [In] [Optional] [DefaultParameterValue(false)] bool UseDBKey,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object Default);

        /// <summary>
        /// Unlike GetCustomSetting, every parameter here is required, including both flags.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        bool LetCustomSetting(
            [In] [MarshalAs(UnmanagedType.BStr)] string Section,
            [In] [MarshalAs(UnmanagedType.BStr)] string Key,
            [In] bool IsBoolean,
            [In] bool UseDBKey,
            [In] [MarshalAs(UnmanagedType.Struct)] object Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        bool IsSettingAvailableDisconnected([In] DynaPhoenixAppSettings Setting);
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("0AE34CB8-FD1C-467D-BF7E-88DCABCDEEAB")]
    public interface _CSubscription {
        /// <summary>
        /// The result crosses as a COM DATE and is converted to a DateTime on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        DateTime GetExpirationDateFromGuid([In] [MarshalAs(UnmanagedType.BStr)] string GUID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        bool IsSubscription();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        bool CheckLastOpenDate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        void DisplayRestrictionScreen();
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("E71C9B32-DBA6-4D0E-95FB-09A6F6A2AE0E")]
    public interface _CSuppAgingEntry {
        /// <summary>
        /// The get, let and set accessors share one DispId and are told apart by their invoke kind:
        /// get reads the VARIANT and let assigns it by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1073938447)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_ExchangeRate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1073938447)]
        void let_ExchangeRate([In] [MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);

        /// <summary>
        /// The set accessor assigns by reference through the same DispId, matching COM's
        /// distinction between assigning a value and assigning an object reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1073938447)]
        void set_ExchangeRate([In] [MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);

        /// <summary>
        /// Returns an interface pointer to a CSuppAgingEntry object, the same type InsertEntryEx
        /// accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CSuppAgingEntry Clone();
    }

    [ComImport]
    [TypeLibType(4304)]
    [Guid("CD2E0C0B-B08D-48D8-AFC2-6BAFD60514E0")]
    public interface _CSuppAgingTrx {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        void BeginNewTransaction();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void CompleteTransaction();

        /// <summary>
        /// The five money amounts are marshaled as COM CURRENCY, a 64-bit integer scaled by 10,000;
        /// for example, 19.99 travels as 199900, so precision beyond four decimal places is not
        /// carried. When omitted, ExCurrencyId passes -1 and ExchangeRate passes a VARIANT holding
        /// the 16-bit integer 1. ExSegmentId passes 0, the two credit flags pass false, and
        /// ExProjId is in/out starting at 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void InsertEntry(
            [In] int ExSuppId,
            [In] int DetType,
            [In] System.DateTime DetDate,
            [In] [MarshalAs(UnmanagedType.Currency)] decimal DetAmnt,
            [In] [MarshalAs(UnmanagedType.Currency)] decimal TaxAmnt,
            [In] [MarshalAs(UnmanagedType.Currency)] decimal TotAmnt,
            [In] [MarshalAs(UnmanagedType.Currency)] decimal PaidAmnt,
            [In] [MarshalAs(UnmanagedType.Currency)] decimal Balance,
            [In] int ExSrcId,
            [In] [MarshalAs(UnmanagedType.BStr)] string DocNo,
            [In] bool DocCredit,
            [In] System.DateTime DocOrderDate,
            [In] int DocOrderId,
            [In] [Optional] [DefaultParameterValue(-1)] int ExCurrencyId,
            [In] [Optional] [DefaultParameterValue((short)1)] [MarshalAs(UnmanagedType.Struct)] object ExchangeRate,
            [In] [Optional] int ExSegmentId,
            [In] [Optional] [DefaultParameterValue(false)] bool PaymentCreditApplication,
            [In] [Optional] [DefaultParameterValue(false)] bool PurcCredit,
            [In] [Out] [Optional] [DefaultParameterValue(0)] ref int ExProjId);

        /// <summary>
        /// Entry is by reference, so after the call the caller's variable may point to an entry
        /// object the callee changed or replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void InsertEntryEx([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref CSuppAgingEntry Entry);

        /// <summary>
        /// Takes the same DetType and ExSrcId pair that InsertEntry accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void DeleteTransaction([In] int DetType, [In] int ExSrcId);
    }
}
