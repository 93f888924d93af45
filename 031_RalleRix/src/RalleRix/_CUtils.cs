/*
 * Declares a COM-imported interface through which managed code calls helper routines implemented
 * in an unmanaged component: progress and action runs, MSXML document work, form, grid and control
 * setup, value checks, e-mail, user blocking and launching other tools. The interface holds no
 * state and has no managed bodies. Each call goes through the runtime-callable wrapper to the COM
 * object. Strings cross as BSTRs, VBA collections and MSXML nodes as interface pointers, forms and
 * controls as IDispatch, and untyped values as VARIANTs. Any state that spans calls lives in the
 * ref variables the caller passes back in.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid must equal the IID the COM object answers to in QueryInterface; if it differs,
    /// casting the object to _CUtils fails. With no InterfaceType attribute, the runtime treats the
    /// interface as dual. Early-bound calls then use vtable slots that follow declaration order
    /// after the IUnknown and IDispatch methods, so reordering, inserting or removing members
    /// shifts every later slot and misroutes calls.
    /// </summary>
    [ComImport]
    [Guid("0D742172-F1CF-4A8B-ABDC-6AEAEE8F9C91")]
    [TypeLibType((short)4304)]
    public interface _CUtils
    {
        /// <summary>
        /// InternalCall marks the member as having no managed body, so the runtime forwards the
        /// call to the COM object. The DispId must match the type library entry so that late-bound
        /// IDispatch callers reach the same member as early-bound ones.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        bool DisplayExtendedProgress([In, MarshalAs(UnmanagedType.Interface)] VBA.Collection Actions, [In, MarshalAs(UnmanagedType.BStr)] string Caption);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        bool ExecuteActions([In, MarshalAs(UnmanagedType.Interface)] VBA.Collection Actions, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);

        /// <summary>
        /// ErrorOccured is [In, Out] by ref, so the caller's value is sent in and whatever the COM
        /// side stores is copied back after the call. Read it after return along with the int
        /// result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        int GetStepsCount([In, MarshalAs(UnmanagedType.Interface)] VBA.Collection Actions, [In, Out] ref bool ErrorOccured);

        /// <summary>
        /// All five ref ints are copied in and written back. Because the interface keeps no fields,
        /// counters that must carry from one progress update to the next survive only if the caller
        /// keeps these variables and passes the same ones on each call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        bool ComputeProgressValueEx([In] int InputValue, [In, Out] ref int StepsCount, [In, Out] ref int CurrentStep, [In, Out] ref int SubStepsCount, [In, Out] ref int ZeroCrossCount, [In] int OriginalProgressUIValue, [In, Out] ref int NewValue, [In, MarshalAs(UnmanagedType.BStr)] string s);

        /// <summary>
        /// When a C# caller omits either argument, the compiler inserts these default values at the
        /// call site. Changing a default here does not affect callers until they are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMDocument2 CreateXMLDocument([In] bool UseNewParser = true, [In] bool SetXPathSelectionLanguage = false);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        void ClearXMLAttributes([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMNamedNodeMap Attributes);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        void RemoveXMLElement([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element, [In, MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// A null interface pointer returned by the COM side arrives as null, so check the element
        /// before using it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement GetXMLElementFromXMLString([In, MarshalAs(UnmanagedType.BStr)] string XML);

        /// <summary>
        /// In COM interface methods a bool marshals by default as VARIANT_BOOL: true crosses as -1
        /// and false as 0, and any nonzero value returned reads back as true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Boolean2Textual([In] bool Value);

        /// <summary>
        /// OwnerhWnd is a 32-bit int. Filename is an in/out BSTR: the caller's string is sent in,
        /// and the string the COM side leaves there replaces the caller's variable. SaveDialog and
        /// InitDir take the shown defaults when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        bool ShowOpen([In] int OwnerhWnd, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Filename, [In] EvmeVio.FileType FileType, [In] bool SaveDialog = false, [In, MarshalAs(UnmanagedType.BStr)] string InitDir = "");

        /// <summary>
        /// Form crosses as IDispatch, so the COM side reaches it late-bound. Because it is ref, the
        /// caller's variable is set to whatever reference comes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        void SaveWindowSettings([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Form, [In, MarshalAs(UnmanagedType.BStr)] string RegKey);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        bool HasSavedWindowSettings([In, MarshalAs(UnmanagedType.BStr)] string RegKey);

        /// <summary>
        /// InitialHeight and InitialWidth are [Optional] with no DefaultParameterValue. A C# caller
        /// that omits them passes the int default, 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809360)]
        void RestoreWindowSettings([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Form, [In, MarshalAs(UnmanagedType.BStr)] string RegKey, [In, Optional] int InitialHeight, [In, Optional] int InitialWidth);

        /// <summary>
        /// Unlike the save and restore members, Form is passed by value here, so the caller's
        /// variable cannot be replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        void CenterSplashScreen([In, MarshalAs(UnmanagedType.IDispatch)] object Form, [In, MarshalAs(UnmanagedType.BStr)] string ReferenceFormSection);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        bool SaveGridSettings([In, MarshalAs(UnmanagedType.IDispatch)] object Grid, [In, MarshalAs(UnmanagedType.BStr)] string RegKey);

        /// <summary>
        /// TranslateGrid defaults to true, so omitting it is not the same as passing false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        bool RestoreGridSettings([In, MarshalAs(UnmanagedType.IDispatch)] object Grid, [In, MarshalAs(UnmanagedType.BStr)] string RegKey, [In] bool TranslateGrid = true);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809364)]
        void ShowGridPopupMenu([In, MarshalAs(UnmanagedType.IDispatch)] object Grid, [In] float X, [In] float Y);

        /// <summary>
        /// StringFormat falls back to sfDefault and Silent to false. InvalidParse is an optional
        /// ref bool: if a C# caller omits it, anything the COM side writes there is lost. If
        /// Section is omitted it arrives as null. If Properties is omitted, IDispatchConstant sends
        /// a null IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ParseDynamicString([In, MarshalAs(UnmanagedType.BStr)] string Value, [In, Optional, DefaultParameterValue(StringFormatEnum.sfDefault)] StringFormatEnum StringFormat, [In, Optional, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Out, Optional] ref bool InvalidParse, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties, [In] bool Silent = false);

        /// <summary>
        /// Both arguments are in/out interface references. After the call the caller's Element and
        /// Properties variables hold whatever references the COM side leaves, and the returned
        /// element is a separate result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement SerializeProperties([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties);

        /// <summary>
        /// Takes the same two ref types as SerializeProperties, so the same variables can be handed
        /// from one call to the other. The bool result is the only status reported.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        bool DeserializeProperties([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDefaultEmailFrom();

        /// <summary>
        /// MailCC, MailBCC and Attachments default to empty strings, and IgnoreErrors defaults to
        /// false. HTMLMessage is a ref parameter placed before IgnoreErrors and Attachments. To set
        /// those two positionally, a caller must also supply a bool variable for HTMLMessage, or
        /// else use named arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        bool SendEmail([In, MarshalAs(UnmanagedType.BStr)] string MailFrom, [In, MarshalAs(UnmanagedType.BStr)] string MailTo, [In, MarshalAs(UnmanagedType.BStr)] string Subject, [In, MarshalAs(UnmanagedType.BStr)] string Message, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string MailCC, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string MailBCC, [In, Out, Optional, DefaultParameterValue(false)] ref bool HTMLMessage, [In] bool IgnoreErrors = false, [In, MarshalAs(UnmanagedType.BStr)] string Attachments = "");

        /// <summary>
        /// KeyCode and Shift are 16-bit values, so wider key codes must be narrowed by the caller
        /// before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetABShortcut([In] short KeyCode, [In] short Shift);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetABShortcutValue([In, MarshalAs(UnmanagedType.BStr)] string Value);

        /// <summary>
        /// CommunicationDocument has the same IXMLDOMDocument2 type that
        /// CreateCommunicationDocument returns, so that result can be passed straight in. When it
        /// is omitted it arrives as null. Action defaults to asaNone, and both flags default to
        /// false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809372)]
        void LaunchSystemManager([In, Optional, DefaultParameterValue(AutoStartActionEnum.asaNone)] AutoStartActionEnum Action, [In, Optional, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 CommunicationDocument, [In] bool ForceNewProcess = false, [In] bool Wait = false);

        /// <summary>
        /// Criteria is an optional string with no default value, so a C# caller that omits it sends
        /// null. Properties, when omitted, is also null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809373)]
        bool ShowObjectInSystemManager([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)] EvmeVio.FormOpenModeEnum OpenMode, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criteria, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In] bool Wait = false);

        /// <summary>
        /// ResourceName defaults to an empty string and DataLocation to dlFramework. An omitted
        /// Culture is sent as a null IDispatch because of IDispatchConstant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        bool InitForm([In, MarshalAs(UnmanagedType.IDispatch)] object Form, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string ResourceName, [In, Optional, DefaultParameterValue(DataLocationEnum.dlFramework)] DataLocationEnum DataLocation, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.ICulture Culture);

        /// <summary>
        /// Takes the same ResourceName and DataLocation defaults as InitForm, but has no Culture
        /// parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        bool InitUserControl([In, MarshalAs(UnmanagedType.IDispatch)] object Controls, [In, MarshalAs(UnmanagedType.BStr)] string ResourceName = "", [In] DataLocationEnum DataLocation = DataLocationEnum.dlFramework);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809376)]
        bool FixControls([In, MarshalAs(UnmanagedType.IDispatch)] object Controls);

        /// <summary>
        /// Values crosses as a SAFEARRAY of VARIANTs, so every element must be a type a VARIANT can
        /// hold. Because Values is ref, the caller's array variable receives the array as it stands
        /// after the call. The returned SAFEARRAY of BSTRs becomes a new string[].
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809377)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
        string[] GetStringArray([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Values);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809378)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
        string[] GetStringArrayFromCollection([In, MarshalAs(UnmanagedType.Interface)] VBA.Collection Values);

        /// <summary>
        /// Value is ref, so the caller's Licenses variable is set to the reference the COM side
        /// leaves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809379)]
        void AddControlLicenses([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBRUN.Licenses Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809380)]
        void ShowProEditionFeatures();

        /// <summary>
        /// These two read-only properties carry no DispId attribute, unlike the methods. Their
        /// place in the declaration still fixes their vtable slots, so they must stay between
        /// ShowProEditionFeatures and ValidateValue.
        /// </summary>
        bool KeyControlIsDown { get; }
        bool KeyShiftIsDown { get; }

        /// <summary>
        /// Value is a VARIANT passed by ref, so the COM side can replace both its value and its
        /// type. The optional MaxDecimalPart, IsFinalValue and RoundValueAsNeeded have no explicit
        /// defaults, so omitting them sends 0, false and false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809381)]
        bool ValidateValue([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Value, [In] EvmeVio.DataTypeEnum DataType, [In, Optional] int MaxDecimalPart, [In, Optional] bool IsFinalValue, [In, Optional] bool RoundValueAsNeeded);
        
        /// <summary>
        /// The defaults differ from ValidateValue. Omitting IsFinalValue sends true here but false
        /// there. RoundValueAsNeeded is an in/out ref here, and the caller's flag is overwritten
        /// with what the COM side stores.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809382)]
        bool ValidateNumericValue([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Value, [In] int MaxIntegerPart, [In] int MaxDecimalPart, [In, Optional, DefaultParameterValue(true)] bool IsFinalValue, [In, Optional, DefaultParameterValue(false)] bool IsCurrencyDataType, [In, Out, Optional, DefaultParameterValue(false)] ref bool RoundValueAsNeeded);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809383)]
        bool ValidateDataTypes([In] EvmeVio.DataTypeEnum SourceDataType, [In] int SourceMaxLen, [In] EvmeVio.DataTypeEnum DestinationDataType, [In] int DestinationMaxLen);

        /// <summary>
        /// The result is an untyped VARIANT, so its managed type follows the VARIANT type the COM
        /// side returns. A VT_BSTR arrives as string and a VT_R8 as double, so callers should test
        /// the type before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertUSDecimalToCurrentLocaleDecimal([In, MarshalAs(UnmanagedType.Struct)] object Value);

        /// <summary>
        /// Both arguments are in/out VARIANTs. After the call, each caller variable holds whatever
        /// the COM side leaves in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809385)]
        void AssignValue([In, Out, MarshalAs(UnmanagedType.Struct)] ref object InValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object OutValue);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSQLSafeString([In, MarshalAs(UnmanagedType.BStr)] string Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809387)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSQLSafeStringLike([In, MarshalAs(UnmanagedType.BStr)] string Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809388)]
        int GetSQLSafeBoolean([In] bool Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809389)]
        bool SetMDIBackground([In, MarshalAs(UnmanagedType.IDispatch)] object Form);

        /// <summary>
        /// hwnd defaults to 0 when omitted. Advertise is an optional ref bool, so a caller that
        /// leaves it out cannot see the value written back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809391)]
        void StartDynaUpdater([In, Optional] int hwnd, [In, Optional, DefaultParameterValue(false)] bool ForceConfig, [In, Out, Optional, DefaultParameterValue(false)] ref bool Advertise);

        /// <summary>
        /// SilentMode defaults to true. It is ref, so a caller that supplies a variable gets back
        /// the value the COM side leaves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809392)]
        void StartTordezoUpdater([In, Out, Optional, DefaultParameterValue(true)] ref bool SilentMode);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809393)]
        void InstallAutomationManager();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809394)]
        void UninstallAutomationManager();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809395)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetNextConfigFolder([In, MarshalAs(UnmanagedType.BStr)] string Path);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809396)]
        void UpdateUsageData([In] EvmeVio.DynaObjectType ObjectType, [In, MarshalAs(UnmanagedType.BStr)] string ID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809397)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetEditionDescription([In] EditionEnum Edition);
        
        /// <summary>
        /// Transactional defaults to true, so a caller must pass false explicitly to turn it off.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809398)]
        bool ExecuteExclusive([In, MarshalAs(UnmanagedType.Interface)] LormeVio.ISyncAction Action, [In] bool Transactional = true);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809399)]
        bool IsUserLoggedOnRemotely([In, MarshalAs(UnmanagedType.BStr)] string UserName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809400)]
        bool BlockUser([In, MarshalAs(UnmanagedType.BStr)] string UserName);

        /// <summary>
        /// BlockUsers and RestoreUsersBlockStatus both take a ref VBA.Collection named
        /// UsersToUnBlock, so the same variable can be passed to both calls. The COM side may fill
        /// or replace it. Wait defaults to true, and an omitted Connection is sent as a null
        /// IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809401)]
        bool BlockUsers([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection UsersToUnBlock, [In, Optional, DefaultParameterValue(true)] bool Wait, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] SysaFen.CConnection Connection);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809402)]
        bool RestoreUsersBlockStatus([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection UsersToUnBlock, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] SysaFen.CConnection Connection);

        /// <summary>
        /// If Culture is omitted, a null IDispatch is sent in its place.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809411)]
        bool ValidateRegionalSettings([In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.ICulture Culture);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809423)]
        void ShowEasterEgg();

        /// <summary>
        /// HelpContextID defaults to 0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809424)]
        void ShowHelp([In] int HelpContextID = 0);

        /// <summary>
        /// AutoSize defaults to true. SetLinkAsLabel takes only the control and no sizing flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809425)]
        void SetLabelAsLink([In, MarshalAs(UnmanagedType.IDispatch)] object Control, [In] bool AutoSize = true);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809426)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.StdPicture GetHandCursor();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809427)]
        void SetLinkAsLabel([In, MarshalAs(UnmanagedType.IDispatch)] object Control);

        /// <summary>
        /// Returns an untyped VARIANT. Check its runtime type before casting, as with
        /// ConvertUSDecimalToCurrentLocaleDecimal.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809428)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Evaluate([In, MarshalAs(UnmanagedType.BStr)] string Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809429)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSystemManagerFileName();

        /// <summary>
        /// Takes the same AutoStartActionEnum type as IsRunOnceConfigured, so the value used here
        /// can be checked later with that method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809430)]
        bool AddToRunOnce([In] AutoStartActionEnum AutoStartAction, [In, MarshalAs(UnmanagedType.BStr)] string Application, [In, MarshalAs(UnmanagedType.BStr)] string Parameters);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809431)]
        bool IsRunOnceConfigured([In] AutoStartActionEnum AutoStartAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809432)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMDocument2 CreateCommunicationDocument([In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);

        /// <summary>
        /// Action is an optional ref enum. A caller that omits it cannot read the value the COM
        /// side writes there.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809434)] 
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMDocument2 GetStartupDocument([In, Out, Optional] ref AutoStartActionEnum Action);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809435)]
        bool IsMessengerAvailable();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809436)]
        bool IsDashboardAvailable();

        /// <summary>
        /// ServerName is optional with no default, so a C# caller that leaves it out sends null.
        /// The result comes back as an IDispatch object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809437)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateObject([In, MarshalAs(UnmanagedType.BStr)] string Class, [In, Optional, MarshalAs(UnmanagedType.BStr)] string ServerName);

        /// <summary>
        /// Controls and Container are both ref IDispatch arguments, so the caller's variables are
        /// set to whatever references come back. The created control is also returned separately.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809438)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateControl([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Controls, [In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Out, Optional, MarshalAs(UnmanagedType.IDispatch)] ref object Container);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809439)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetVersionedProgID([In, MarshalAs(UnmanagedType.BStr)] string ProgID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809440)]
        bool ShowMessengerHistory();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809442)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetObjectTypeName([In, MarshalAs(UnmanagedType.IDispatch)] object Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809443)]
        bool IsMessengerRunning();

        /// <summary>
        /// ComPort is a 16-bit value. Settings is sent as given, or as the shown default string
        /// when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809444)]
        bool SendDataToSerialPort([In] Int16 ComPort, [In, MarshalAs(UnmanagedType.BStr)] string Data, [In, MarshalAs(UnmanagedType.BStr)] string Settings = "19200,n,8,1");

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809445)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetXMLDataType([In] EvmeVio.DataTypeEnum DataType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809446)]
        void RunMessenger();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809447)]
        void RunTranslator();

        /// <summary>
        /// Both hwnd and the int result are 32-bit values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809449)]
        int GetWindowProp([In] int hwnd, [In, MarshalAs(UnmanagedType.BStr)] string Prop);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809451)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAction GetGlobalAction([In, MarshalAs(UnmanagedType.BStr)] string ID);
     
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809452)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LormeVio.CProperties GetCountriesList();

        /// <summary>
        /// Culture is optional without IDispatchConstant, so omitting it sends a null interface.
        /// GetCountryDescId and GetCountryCode take only the country.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809453)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCountryDesc([In] DynaCountries Country, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809454)]
        int GetCountryDescId([In] DynaCountries Country);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809455)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCountryCode([In] DynaCountries Country);

        /// <summary>
        /// SyncVersionOnly defaults to false when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809457)]
        bool SyncViewsMetaData([In] bool SyncVersionOnly = false);

        /// <summary>
        /// All six arguments are required and positional. Four of them are bools of the same type,
        /// so a swapped argument still compiles; named arguments help avoid this.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809458)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ISyncActionProvider UpdateDatabaseActions([In] int SystemDBVersion, [In] int SystemObjectsVersion, [In] bool DatabaseCreation, [In] bool UpdateSystemDB, [In] bool UpdateSystemObjects, [In] bool UpdateDashboardSystemLayouts);

        /// <summary>
        /// Parameters is an optional ref BSTR. If the caller supplies a variable, it receives the
        /// string the COM side leaves; if omitted, that write-back is lost.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809459)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetRedirectURL([In, MarshalAs(UnmanagedType.BStr)] string PageName, [In] bool UseHTTPS, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string Parameters);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809460)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetOnlineLang();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809461)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetOnlineBaseCultureValue();
    }
}
