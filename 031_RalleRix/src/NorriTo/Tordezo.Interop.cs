/*
 * Declares COM interop types in two namespaces. NorriTo has one dual interface that takes a BSTR
 * and returns a byte array. VelviDex declares the interfaces, creatable classes and enums of a
 * control library. Each ComImport interface is bound to its COM counterpart by its Guid. Calls
 * through it use vtable slots in declaration order, while the DispId values serve late-bound
 * IDispatch callers. Each *Class type is instantiated through its Guid as the CLSID and forwards
 * its extern members to the COM object, so it must stay in step with the interfaces it lists, and
 * enum values cross the boundary as plain integers.
 */
using System;
using System.Runtime.InteropServices;

namespace NorriTo
{
    /// <summary>
    /// With no InterfaceType attribute, a ComImport interface is treated as dual, so HashText takes
    /// the first slot after the IDispatch members, and the Guid must equal the COM interface ID.
    /// </summary>
    [ComImport]
    [Guid("8DD7B13D-DD1E-4D1B-A4FE-717BF6A58D1F")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    public interface _CHash
    {
        /// <summary>
        /// Text is sent as a BSTR, and the returned SAFEARRAY of unsigned bytes is marshaled to a
        /// managed byte array.
        /// </summary>
        [DispId(0x60020000)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_UI1)]
        byte[] HashText([In][MarshalAs(UnmanagedType.BStr)] string Text);
    }
}

namespace VelviDex
{
    /// <summary>
    /// The Guid gives the enum its type library identity; values travel as 32-bit integers, so a
    /// value outside 0 to 2 from the COM side still converts but matches no member.
    /// </summary>
    [Guid("72B9EC74-92B3-47BC-82E2-BC460A4A907E")]
    public enum ButtonTypeEnum
    {
        btNone = 0,
        btActAsOKButton = 1,
        btActAsCancelButton = 2
    }

    /// <summary>
    /// Its methods share their names with the events that CControlEventsClass exposes; member order
    /// fixes the vtable slots, and each DispId must equal the one on the matching
    /// CControlEventsClass member.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    [Guid("1511DBB5-7691-4AF1-A941-EBEA44304FE0")]
    public interface _CControlEvents
    {
        /// <summary>
        /// Control is passed by reference as IDispatch, so the callee may replace the object and
        /// the caller then holds the new reference; RaiseValueChange below passes its argument the
        /// same way.
        /// </summary>
        [DispId(0x60020000)]
        void RaiseEndFadeFx([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object Control);
        [DispId(0x60020001)]
        void RaiseValidate([In][MarshalAs(UnmanagedType.BStr)] string DataField);
        /// <summary>
        /// The three strings go in as BSTRs; DataSourceObject is in/out, so the caller can pass an
        /// existing EvmeVio.IDataSource or null and read back whatever interface the callee stores
        /// in it.
        /// </summary>
        [DispId(0x60020002)]
        void RaiseRequestDataSource([In][MarshalAs(UnmanagedType.BStr)] string DataSource, [In][MarshalAs(UnmanagedType.BStr)] string TargetMemberName, [In][MarshalAs(UnmanagedType.BStr)] string Criterias, [In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataSource DataSourceObject);
        [DispId(0x60020003)]
        void RaiseValueChange([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object Control);
        /// <summary>
        /// KeyCode is in/out and can come back changed, while ShiftState is input only; both are
        /// 16-bit values.
        /// </summary>
        [DispId(0x60020004)]
        void RaiseKeyDown([In][Out] ref short KeyCode, [In] short ShiftState);
        /// <summary>
        /// Bool parameters in these COM declarations marshal as VARIANT_BOOL by default.
        /// </summary>
        [DispId(0x60020005)]
        void RaiseLockNotifications([In] bool Value);
        [DispId(0x60020006)]
        void RaiseShowAssociatedForm([In][MarshalAs(UnmanagedType.BStr)] string FormID);
        /// <summary>
        /// Value travels as a VARIANT and only Result is written back, so the outcome reaches the
        /// caller through that argument, not through a return value.
        /// </summary>
        [DispId(0x60020007)]
        void RaiseValidateValue([In][MarshalAs(UnmanagedType.Struct)] object Value, [In] EvmeVio.DataTypeEnum DataType, [In] int MaxDecimalPart, [In] bool IsFinalValue, [In] bool RoundValueAsNeeded, [In][Out] ref bool Result);
        [DispId(0x60020008)]
        void RaiseRequestFoundationHelper([In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IFoundationHelper FoundationHelper);
        /// <summary>
        /// Unlike the in/out IDispatch arguments above, Control and Action are passed by value, so
        /// only Result returns to the caller.
        /// </summary>
        [DispId(0x60020009)]
        void RaiseExecuteAction([In][MarshalAs(UnmanagedType.IDispatch)] object Control, [In][MarshalAs(UnmanagedType.IDispatch)] object Action, [In][Out] ref bool Result);
        /// <summary>
        /// Section is an in/out BSTR, so the string the caller holds afterwards may differ from the
        /// one it passed.
        /// </summary>
        [DispId(0x6002000A)]
        void RaiseLaunchAddFieldWizard([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Section);
    }

    /// <summary>
    /// Its DispIds start at 0x60020004, and they must equal those on CEditHelperClass; vtable slots
    /// still follow member order, not DispId.
    /// </summary>
    [ComImport]
    [Guid("D376B495-48B0-46E8-B24D-E4A68DBCBE7F")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    public interface _CEditHelper
    {
        /// <summary>
        /// DataType and MaxLength are optional, so when a caller leaves them out the compiler
        /// inserts dtVarchar and 0; EditWindow is passed as a plain int.
        /// </summary>
        [DispId(0x60020004)]
        void Attach([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.IFoundationHelper FoundationHelper, [In] int EditWindow, [In][Optional][DefaultParameterValue(EvmeVio.DataTypeEnum.dtVarchar)] EvmeVio.DataTypeEnum DataType, [In][Optional][DefaultParameterValue(0)] int MaxLength);
        [DispId(0x60020005)]
        void Detach();
        /// <summary>
        /// Both KeyCode and Shift are in/out here, unlike _CControlEvents.RaiseKeyDown, where the
        /// shift state is input only.
        /// </summary>
        [DispId(0x60020006)]
        void HandleKeyDown([In][Out] ref short KeyCode, [In][Out] ref short Shift);
    }

    /// <summary>
    /// Only SetInfo carries a DispId; the four properties follow it in declaration order, and that
    /// order sets their vtable slots, with each read-write property taking one slot for get and one
    /// for set.
    /// </summary>
    [ComImport]
    [Guid("643B7D2B-9D4B-4A3A-B7FD-0EC86DC6D220")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    public interface _IDataBound
    {
        /// <summary>
        /// Member is in/out, so the callee may hand back a different EvmeVio.IMember than the one
        /// passed in.
        /// </summary>
        [DispId(0x60020005)]
        void SetInfo([In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IMember Member);
        string DataField { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// DataSource and DataValue are VARIANTs (UnmanagedType.Struct), so any
        /// automation-compatible value can be stored and read back as object.
        /// </summary>
        object DataSource { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        object DataValue { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// This property is read-only, so the COM side supplies the value and managed code cannot
        /// assign it.
        /// </summary>
        EvmeVio.DataTypeEnum SupportedDataTypes { get; }
    }

    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    [Guid("EEBD9E5B-C757-4FAC-8FB4-16D4C80A8D42")]
    public interface _IDetail
    {
        [DispId(0x60020000)]
        void RefreshMembersInfo();
    }

    /// <summary>
    /// Numbering starts at 1, so default(GenerationTypeEnum), which is 0, names no member; check
    /// for it where a value may be unset.
    /// </summary>
    [Guid("DF7755B6-DD0A-48F4-9F2A-F304E94DA581")]
    public enum GenerationTypeEnum
    {
        gtDataButtons = 1,
        gtPrintButton = 2,
        gtSystemButtons = 3,
        gtDataGridButtons = 4,
        gtPrintPreviewButton = 5
    }

    /// <summary>
    /// One method serves every custom event: the event is chosen by Name, and EventParams carries
    /// its data as an IDispatch object.
    /// </summary>
    [ComImport]
    [Guid("88D3FDAD-DF4E-47C3-9B64-9C8ACB2D8DC7")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    public interface _IEventListener
    {
        /// <summary>
        /// EventParams is Optional and passed by reference, so the callee may replace the object
        /// the caller supplied.
        /// </summary>
        [DispId(0x60020000)]
        void RaiseCustomEvent([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][Out][MarshalAs(UnmanagedType.IDispatch), Optional] ref object EventParams);
    }

    /// <summary>
    /// Events1 and EventListener are write-only, so code can attach a CControlEvents and an
    /// IEventListener but never read them back through this interface.
    /// </summary>
    [ComImport]
    [Guid("094B18D2-BEC4-4CCE-B4E2-D0B451494942")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    public interface _IEventSource
    {
        /// <summary>
        /// This member carries a DispId while the two properties after it have none; State is a
        /// bool flag paired with the event named by EventName.
        /// </summary>
        [DispId(0x60020001)]
        void MuteCustomEvent([In][MarshalAs(UnmanagedType.BStr)] string EventName, [In] bool State);
        CControlEvents Events1 { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        IEventListener EventListener { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }

    /// <summary>
    /// It shares its method name with _IDataBound.SetInfo, but here the argument is passed by
    /// value, so nothing is handed back to the caller.
    /// </summary>
    [ComImport]
    [Guid("BF1CEB25-C397-4408-BB1B-AE5089D35422")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    public interface _ISectionInfo
    {
        [DispId(0x60020000)]
        void SetInfo([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
    }

    [ComImport]
    [Guid("D4B06175-F010-445E-8B31-A5D91D0DEABE")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible)]
    public interface _IValidateData
    {
        /// <summary>
        /// Final is input only, and the result comes back as the method's return value, converted
        /// from VARIANT_BOOL to bool.
        /// </summary>
        [DispId(0x60020000)]
        bool ValidateData([In] bool Final);
    }

    /// <summary>
    /// This creatable coclass forwards its extern members to the COM object. ComSourceInterfaces
    /// takes a null-separated list of names, so the trailing \0 ends the single entry, and the
    /// runtime uses that outgoing interface to connect the extern events below.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("A71B2C81-E181-4652-9F02-4B8BF5D333DC")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("VelviDex.__CControlEvents\0")]
    public class CControlEventsClass : _CControlEvents, CControlEvents, __CControlEvents_Event
    {
        [DispId(0x60020000)]
        public virtual extern void RaiseEndFadeFx([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object Control);

        [DispId(0x60020001)]
        public virtual extern void RaiseValidate([In][MarshalAs(UnmanagedType.BStr)] string DataField);

        [DispId(0x60020002)]
        public virtual extern void RaiseRequestDataSource([In][MarshalAs(UnmanagedType.BStr)] string DataSource, [In][MarshalAs(UnmanagedType.BStr)] string TargetMemberName, [In][MarshalAs(UnmanagedType.BStr)] string Criterias, [In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataSource DataSourceObject);

        [DispId(0x60020003)]
        public virtual extern void RaiseValueChange([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object Control);

        [DispId(0x60020004)]
        public virtual extern void RaiseKeyDown([In][Out] ref short KeyCode, [In] short ShiftState);

        [DispId(0x60020005)]
        public virtual extern void RaiseLockNotifications([In] bool Value);

        [DispId(0x60020006)]
        public virtual extern void RaiseShowAssociatedForm([In][MarshalAs(UnmanagedType.BStr)] string FormID);

        [DispId(0x60020007)]
        public virtual extern void RaiseValidateValue([In][MarshalAs(UnmanagedType.Struct)] object Value, [In] EvmeVio.DataTypeEnum DataType, [In] int MaxDecimalPart, [In] bool IsFinalValue, [In] bool RoundValueAsNeeded, [In][Out] ref bool Result);

        [DispId(0x60020008)]
        public virtual extern void RaiseRequestFoundationHelper([In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IFoundationHelper FoundationHelper);

        [DispId(0x60020009)]
        public virtual extern void RaiseExecuteAction([In][MarshalAs(UnmanagedType.IDispatch)] object Control, [In][MarshalAs(UnmanagedType.IDispatch)] object Action, [In][Out] ref bool Result);

        [DispId(0x6002000A)]
        public virtual extern void RaiseLaunchAddFieldWizard([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Section);
        /// <summary>
        /// Each event shares its name with a Raise method above; adding or removing a handler goes
        /// through the source interface named in ComSourceInterfaces.
        /// </summary>
        public virtual extern event __CControlEvents_EndFadeFxEventHandler EndFadeFx;
        public virtual extern event __CControlEvents_ValueChangeEventHandler ValueChange;
        public virtual extern event __CControlEvents_ValidateEventHandler Validate;
        public virtual extern event __CControlEvents_RequestDataSourceEventHandler RequestDataSource;
        public virtual extern event __CControlEvents_KeyDownEventHandler KeyDown;
        public virtual extern event __CControlEvents_LockNotificationsEventHandler LockNotifications;
        public virtual extern event __CControlEvents_ShowAssociatedFormEventHandler ShowAssociatedForm;
        public virtual extern event __CControlEvents_ValidateValueEventHandler ValidateValue;
        public virtual extern event __CControlEvents_RequestFoundationHelperEventHandler RequestFoundationHelper;
        public virtual extern event __CControlEvents_ExecuteActionEventHandler ExecuteAction;
        public virtual extern event __CControlEvents_LaunchAddFieldWizardEventHandler LaunchAddFieldWizard;
    }

    /// <summary>
    /// It lists PelbeVan._ISubclass besides its own interfaces, so the COM object must also answer
    /// for that interface; WindowProc below is its member.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("368BABB3-2908-4264-B5F8-EDB5D1BF8717")]
    [ComImport]
    public class CEditHelperClass : _CEditHelper, CEditHelper, PelbeVan._ISubclass
    {
        /// <summary>
        /// It keeps the same optional defaults as _CEditHelper.Attach; C# takes defaults from the
        /// static type at the call site, so if the two ever differ, the result depends on whether
        /// the call goes through the class or the interface.
        /// </summary>
        [DispId(0x60020004)]
        public virtual extern void Attach([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.IFoundationHelper FoundationHelper, [In] int EditWindow, [In][Optional][DefaultParameterValue(EvmeVio.DataTypeEnum.dtVarchar)] EvmeVio.DataTypeEnum DataType, [In][Optional][DefaultParameterValue(0)] int MaxLength);

        [DispId(0x60020005)]
        public virtual extern void Detach();

        [DispId(0x60020006)]
        public virtual extern void HandleKeyDown([In][Out] ref short KeyCode, [In][Out] ref short Shift);

        /// <summary>
        /// No DispId is given here, unlike the members above; the call binds through the slot order
        /// of PelbeVan._ISubclass, so keep this signature and its position unchanged.
        /// </summary>
        public virtual extern int WindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
    }

    /// <summary>
    /// The accessors below carry InternalCall with the Runtime code type, which tells the CLR to
    /// supply their bodies by forwarding to the COM object instead of looking for IL.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("C1579233-ECF5-44ED-BAD9-ADECE0E5245A")]
    [ComImport]
    public class IDataBoundClass : _IDataBound, IDataBound
    {
        [DispId(0x60020005)]
        public virtual extern void SetInfo([In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IMember Member);
        public virtual extern string DataField { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        public virtual extern object DataSource { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        public virtual extern object DataValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        public virtual extern EvmeVio.DataTypeEnum SupportedDataTypes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// Creating this class with new asks COM for an instance using the CLSID in its Guid, and
    /// RefreshMembersInfo is forwarded to that instance.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("2B92ED95-A922-4308-8CEF-74B23CC1357A")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class IDetailClass : _IDetail, IDetail
    {
        [DispId(0x60020000)]
        public virtual extern void RefreshMembersInfo();
    }

    /// <summary>
    /// RaiseCustomEvent repeats the Optional marker from the interface, so the parameter stays
    /// optional whether the call goes through the class or the interface.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("136F73BE-E046-4FC7-96B3-FBB5CF0D2BAC")]
    [ClassInterface(ClassInterfaceType.None)]
    public class IEventListenerClass : _IEventListener, IEventListener
    {
        [DispId(0x60020000)]
        public virtual extern void RaiseCustomEvent([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][Out][MarshalAs(UnmanagedType.IDispatch), Optional] ref object EventParams);
    }

    /// <summary>
    /// The properties mirror _IEventSource and have no getters, so code that needs the attached
    /// objects later must keep its own references to them.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("6B8EC2C0-2020-409D-9080-48906BE43C46")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class IEventSourceClass : _IEventSource, IEventSource
    {
        [DispId(0x60020001)]
        public virtual extern void MuteCustomEvent([In][MarshalAs(UnmanagedType.BStr)] string EventName, [In] bool State);
        public virtual extern CControlEvents Events1 { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        public virtual extern IEventListener EventListener { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
    }

    /// <summary>
    /// Unlike the other classes here, it has no TypeLibType attribute, but new still uses its Guid
    /// as the CLSID.
    /// </summary>
    [Guid("D6F46FCE-B583-4DB6-970C-7C7D194C0835")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ISectionInfoClass : _ISectionInfo, ISectionInfo
    {
        [DispId(0x60020000)]
        public virtual extern void SetInfo([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
    }

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("F14D62BA-9233-4976-B685-EFE0FA23C414")]
    [ComImport]
    public class IValidateDataClass : _IValidateData, IValidateData
    {
        [DispId(0x60020000)]
        public virtual extern bool ValidateData([In] bool Final);
    }

    /// <summary>
    /// The values run from 0 to 15 without gaps and cross to COM as integers, so renumbering or
    /// inserting a member changes what the COM side receives for stored values.
    /// </summary>
    [Guid("2B63D0F9-86B5-45A7-9453-ACE2F1F0B983")]
    public enum MaskPresetEnum
    {
        /// <summary>
        /// mpCustom is 0, which is also the value of default(MaskPresetEnum).
        /// </summary>
        mpCustom = 0,
        mpAlphaNumeric = 1,
        mpNumericOnly = 2,
        mpDate = 3,
        mpShortTime = 4,
        mpShortTime24 = 5,
        mpLongTime = 6,
        mpLongTime24 = 7,
        mpPhone = 8,
        mpPostalCode = 9,
        mpSocialInsuranceNumber = 10,
        mpVisaCreditCardNumber = 11,
        mpZIPCode = 12,
        mpSocialSecurityNumber = 13,
        mpMasterCardCreditCardNumber = 14,
        mpAmexCreditCardNumber = 15
    }

    /// <summary>
    /// Zero means success and each value from 1 to 18 names a distinct failure, so a nonzero check
    /// detects an error before code looks up which one occurred.
    /// </summary>
    [Guid("C8A36E04-3A60-4255-A323-F7C4F978589E")]
    public enum MaskValidationErrorEnum
    {
        mveSuccess = 0,
        mveMiscIncomplete = 1,
        mveDateIncomplete = 2,
        mveDateInvalid = 3,
        mveTimeIncomplete = 4,
        mveTimeInvalidHours = 5,
        mveTimeInvalidMinutes = 6,
        mveTimeInvalidSeconds = 7,
        mveTimeInvalidSymbol = 8,
        mvePhoneIncomplete = 9,
        mvePostalCodeIncomplete = 10,
        mveZIPCodeIncomplete = 11,
        mveSocialInsuranceIncomplete = 12,
        mveValueRequired = 13,
        mveInvalidSIN = 14,
        mveCreditCardIncomplete = 15,
        mveCreditCardInvalid = 16,
        mveSocialSecurityIncomplete = 17,
        mveInvalidSSN = 18
    }
}
