/*
 * Declares three COM classes that .NET code uses to create and call objects from a COM server,
 * with no logic of their own. Each class is marked ComImport and given a GUID, so `new
 * CApplicationClass()` or the other two asks COM to create the object registered under that CLSID.
 * Every member is extern with InternalCall, so a call on the class goes to the matching member of
 * one of the interfaces it lists, and the COM object does the work. The marshalling attributes
 * decide how strings, interface pointers and by-reference values cross that boundary. Where there
 * are DispId attributes, late-bound IDispatch callers use them to reach each member.
 */
namespace RalleRix
{
    /// <summary>
    /// Without a body, this class only works through the interfaces it implements;
    /// ClassInterfaceType.None means no extra class interface is exposed, so callers see
    /// _CApplication and CApplication. Each extern member must match a member of those interfaces
    /// in name and signature, so renaming or reshaping one here breaks the mapping to the COM
    /// object.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("D8BC06A0-A20C-4FAE-87BB-56E5D3FD4414")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class CApplicationClass : _CApplication, CApplication
    {
        /// <summary>
        /// The getter is the only accessor, so callers can read the reference but cannot replace it
        /// through this class.
        /// </summary>
        public virtual extern LormeVio.CProperties Properties { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern CInterProcessEvents InterProcessEvents { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// FrameworkVersion and FrameworkMinVersion are returned by the COM object as strings;
        /// nothing here parses or compares them.
        /// </summary>
        public virtual extern string FrameworkVersion { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string FrameworkMinVersion { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The getter and setter share one DispId, as COM property pairs do; IDispatch tells them
        /// apart by invoke kind, not by the number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027142)]
        public virtual extern RalleRix.IFormFactory FormFactory { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// The event handler property is declared as two SpecialName accessor methods rather than a
        /// C# property, because the setter takes its value by reference, which a C# property setter
        /// cannot do.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1745027115)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern RalleRix.IEventHandler get_EventHandler();

        /// <summary>
        /// Shares DispId 1745027115 with get_EventHandler above, so a late-bound put and get of the
        /// same property reach this pair. Because p0 is ref and In/Out, the COM object can write a
        /// different interface pointer back into the caller's variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1745027115)]
        public virtual extern void set_EventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref RalleRix.IEventHandler p0);

        /// <summary>
        /// Text crosses as a BSTR. If EventType is left out, the call passes etInformation, so
        /// `LogEvent("x")` logs at that type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809425)]
        public virtual extern void LogEvent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text, [System.Runtime.InteropServices.InAttribute()] RalleRix.EventTypeEnum EventType = RalleRix.EventTypeEnum.etInformation);

        /// <summary>
        /// Returns the COM object's success flag; the separate IsFrameworkInitialized property lets
        /// callers read that state later without calling this again.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809427)]
        public virtual extern bool InitFramework();

        /// <summary>
        /// AppPath crosses as a BSTR and the result is the COM object's success flag; this
        /// declaration sets no order between this call, FinishLoadConfig and LoadConfig.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809428)]
        public virtual extern bool PreLoadConfig([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AppPath);

        /// <summary>
        /// Takes no arguments, so whatever it completes must already be held inside the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809429)]
        public virtual extern bool FinishLoadConfig();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809430)]
        public virtual extern bool LoadConfig([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AppPath);

        /// <summary>
        /// Properties is an optional In/Out interface reference, so the COM object can replace the
        /// caller's reference. C# still needs a `ref` variable here. Both ProgID and assembly
        /// strings default to empty strings when omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809439)]
        public virtual extern bool ShowWizard([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref LormeVio.CProperties Properties, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string WizardPageProgID = "", [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string WizardPageAssembly = "");

        /// <summary>
        /// ModulesUpdated is In/Out, so the caller reads it after the call to learn what the COM
        /// object wrote back. The bool return is a separate result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809440)]
        public virtual extern bool ShowLicenses([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] ref bool ModulesUpdated);

        /// <summary>
        /// FeatureGUID is passed as a plain BSTR string; nothing on this side checks its format.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809441)]
        public virtual extern bool ShowFeatureDetails([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FeatureGUID);

        /// <summary>
        /// The addon crosses as a COM interface pointer of type EvmeVio.IAddon; the caller keeps
        /// its own reference.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809442)]
        public virtual extern bool ShowExtensionModuleDetails([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IAddon Addon);

        /// <summary>
        /// The result is the VBA button value the user picked. If Buttons is omitted, vbInformation
        /// is used through DefaultParameterValue. Title is optional with no default, so C# passes
        /// null, which goes across as a null BSTR. MessageGUID defaults to an empty string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809444)]
        public virtual extern VBA.VbMsgBoxResult ShowMessage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Prompt, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(VBA.VbMsgBoxStyle.vbInformation)] VBA.VbMsgBoxStyle Buttons, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Title, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string MessageGUID = "");

        /// <summary>
        /// Only a bool query; any check it runs happens in the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809461)]
        public virtual extern bool IsCheckForUpdatesNow();
        /// <summary>
        /// This block of read-only getters hands out the COM object's helper objects; each call
        /// goes to the interface getter, and the declarations promise no caching or sameness of the
        /// returned reference.
        /// </summary>
        public virtual extern RalleRix.CDatabase Database { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CSettings Settings { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CLanguages Languages { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern DynaRegistry.CRegistry Registry { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CAppEvents Events { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CUtils Utils { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CLogManager LogManager { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CAddonUtils AddonUtils { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CModules Modules { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Config and Properties above have the same type, LormeVio.CProperties, but are separate
        /// getters; nothing here says they return the same object.
        /// </summary>
        public virtual extern LormeVio.CProperties Config { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern LormeVio.CSecurity Security { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RennoVel.CLicensing Licensing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CLicensingHelper LicensingHelper { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CBusinessObjectUtils BusinessObjectUtils { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// These string getters have no marshalling attributes, so they use the default string
        /// marshalling of the interface members they map to.
        /// </summary>
        public virtual extern string Title { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string SystemManagerTitle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string ApplicationName { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string TordezoTitle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Key { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Version { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string ProductGUID { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Path is one of the few members here with a setter, along with MainFormHwnd, Edition,
        /// IsUnattended and FormFactory; all other properties are read-only through this class.
        /// </summary>
        public virtual extern string Path { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern string StartupInfo { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string FrameworkPath { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int DebugLevel { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// A window handle held as a 32-bit int; code that passes it to Win32 calls has to widen it
        /// to an IntPtr itself.
        /// </summary>
        public virtual extern int MainFormHwnd { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Edition is readable and writable, so the edition the COM object reports can be changed
        /// from managed code through this setter.
        /// </summary>
        public virtual extern RalleRix.EditionEnum Edition { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool IsFrameworkInitialized { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool IsDevEnv { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Writable, so managed code can switch the COM object's unattended mode as well as read
        /// it.
        /// </summary>
        public virtual extern bool IsUnattended { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// With no arguments this is `DataPath(false, true)`; both flags go to the COM object
        /// unchanged, and the path it builds from them is its own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string DataPath(bool IncludeKeyPath = false, bool AllUsers = true);
        /// <summary>
        /// ID picks the text entry; leaving ProjectName out passes an empty string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetText(int ID, string ProjectName = "");
        /// <summary>
        /// Uses a global:: qualified type and the short MethodImpl attribute name, which bind to
        /// the same types as the longer forms used elsewhere in this class.
        /// </summary>
        public virtual extern global::RalleRix.CCompany Company { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Maps the COM class with the CLSID below onto _CAttachHistory and CAttachHistory; with
    /// ClassInterfaceType.None, callers reach it only through those interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("08E8469A-7100-4A2D-B6A3-185FD6545799")]
    public class CAttachHistoryClass : _CAttachHistory, CAttachHistory
    {
        /// <summary>
        /// Takes a RalleRix.CAttach as a COM interface pointer; the reference is passed in only, so
        /// the caller's variable is never changed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        public virtual extern void InitializeHistoryList([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] RalleRix.CAttach objAttachment);

        /// <summary>
        /// Takes no arguments and returns nothing, so what it records and where comes entirely from
        /// state inside the COM object, not from the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        public virtual extern void AddHistory();
    }

    /// <summary>
    /// FCanCreate marks the coclass as creatable. The class implements five interfaces, and each
    /// extern member below must map onto a member of one of them.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("619CFEE1-7800-4CAB-9509-7D8A64CD824C")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CBackupHelperClass : _CBackupHelper, CBackupHelper, _ISyncMultiStepActionEx, LormeVio._ISyncAction, _ISyncMultiStepAction
    {
        /// <summary>
        /// Has no arguments and no return value; any effect on a running Execute depends on the COM
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        public virtual extern void Cancel();

        /// <summary>
        /// Only Operation is required. When a string argument is left out, C# passes null (sent as
        /// a null BSTR); when TargetDBMS is left out, it gets default(SysaFen.DBMSEnum). The bool
        /// result is the COM object's success flag.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        public virtual extern bool Initialize([System.Runtime.InteropServices.InAttribute()] RalleRix.BackupOperationEnum Operation, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourceConnectionString, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string TargetConnectionString, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] SysaFen.DBMSEnum TargetDBMS);
        
        /// <summary>
        /// This parameterless Execute is one of three overloads; C# picks one by the arguments
        /// given, and each maps to a different interface member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        public virtual extern bool Execute();

        /// <summary>
        /// Returns a bool from the COM object with no inputs, so the check depends only on its
        /// current state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        public virtual extern bool CheckForBackup();

        /// <summary>
        /// Takes nothing, so which backup counts as the previous one is decided entirely by the COM
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        public virtual extern bool RestorePreviousBackup();

        /// <summary>
        /// Step is In/Out: the caller passes a value and must read it again afterwards, because the
        /// COM object may overwrite it; the int result is returned on its own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetSubSteps([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Step);

        /// <summary>
        /// The name comes back as a BSTR and is turned into a managed string for the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetName();

        /// <summary>
        /// Progress is In/Out, so after the call the caller's variable may point to a different
        /// IProgress object than the one passed in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref LormeVio.IProgress Progress);

        /// <summary>
        /// Unlike the overload above, Progress is passed in only and the caller's reference is
        /// kept. Step goes in by value, so any change the COM object makes to it is not seen here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.IProgress Progress, [System.Runtime.InteropServices.InAttribute()] int Step);
        /// <summary>
        /// The showQuestion flag goes to the COM object as given; the method returns nothing, so
        /// its outcome cannot be read from this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
}
