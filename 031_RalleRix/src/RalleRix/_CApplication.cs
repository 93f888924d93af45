/*
 * Declares a COM-imported dual interface that managed code uses to reach an application object.
 * Through it a caller gets subsystem objects such as the database, settings, languages, registry,
 * logging, licensing and modules as read-only interface properties. It also drives startup through
 * InitFramework and the config loaders, opens dialogs that return bool or a VBA message-box
 * result, and reads string and flag properties. No member has a managed body: the runtime forwards
 * each call to the COM object the interface was cast from. Early-bound calls go through vtable
 * slots taken from declaration order, while late-bound IDispatch callers go by the DispId values.
 */
using LormeVio;
using System;
using System.Windows.Forms;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EvmeVio;

namespace RalleRix
{
    /// <summary>
    /// The GUID must equal the COM server's interface ID, because casting a COM object to
    /// _CApplication queries for that ID and throws InvalidCastException when the server does not
    /// answer it.
    /// </summary>
    [   
       // Interface GUID
       Guid("632D7CA2-F7DD-4411-B48D-5BA2B86AFD92"),
       // This interface is known to COM
       ComImport,
       // It derives (indirectly) from IDispatch, so late-bound clients can call it
       InterfaceType(ComInterfaceType.InterfaceIsDual),
       // We can set additional interface characteristics
       TypeLibType((short)(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable))
    ]
    public interface _CApplication
    {
        /// <summary>
        /// FormFactory is the only property here with an explicit DispId, and the only
        /// interface-typed property with a setter, so callers can hand their own factory object to
        /// the application.
        /// </summary>
        [DispId(1745027142)]
        IFormFactory FormFactory { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// The EventHandler getter and setter are two methods sharing DispId 1745027115, the way a
        /// COM property's get and put share one ID; moving either one shifts the vtable slots of
        /// every member after it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1745027115)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IEventHandler get_EventHandler();
        /// <summary>
        /// The value is passed [In, Out] by reference, so after the call the caller's variable may
        /// hold a different handler object than the one it passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1745027115)]
        void set_EventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref IEventHandler value);

        /// <summary>
        /// Text is marshalled as a BSTR, and a caller that omits EventType logs at etInformation.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809425)]
        void LogEvent([In, MarshalAs(UnmanagedType.BStr)] string Text, [In] EventTypeEnum EventType = EventTypeEnum.etInformation);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809427)]
        bool InitFramework();
        /// <summary>
        /// PreLoadConfig takes the application folder but FinishLoadConfig takes nothing, so the
        /// path reaches the second step only through the object's own state; LoadConfig takes the
        /// same AppPath in a single call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809428)]
        bool PreLoadConfig([In, MarshalAs(UnmanagedType.BStr)] string AppPath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809429)]
        bool FinishLoadConfig();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809430)]
        bool LoadConfig([In, MarshalAs(UnmanagedType.BStr)] string AppPath);
        /// <summary>
        /// Properties is optional and passed by reference, so the caller may get back a different
        /// CProperties object; both BSTR strings default to empty.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809439)]
        bool ShowWizard([Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties, [MarshalAs(UnmanagedType.BStr), In] string WizardPageProgID = "", [MarshalAs(UnmanagedType.BStr), In] string WizardPageAssembly = "");
        /// <summary>
        /// ModulesUpdated is in/out, so the caller reads the updated flag from its own variable
        /// after the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809440)]
        bool ShowLicenses([Optional, In, Out] ref bool ModulesUpdated);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809441)]
        bool ShowFeatureDetails([In, MarshalAs(UnmanagedType.BStr)] string FeatureGUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809442)]
        bool ShowExtensionModuleDetails([In, MarshalAs(UnmanagedType.Interface)] IAddon Addon);
        /// <summary>
        /// Returns the VBA MsgBox result codes; Buttons defaults to vbInformation through
        /// DefaultParameterValue, Title is optional, and MessageGUID defaults to empty.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809444)]
        VBA.VbMsgBoxResult ShowMessage([MarshalAs(UnmanagedType.BStr), In] string Prompt, [Optional, DefaultParameterValue(VBA.VbMsgBoxStyle.vbInformation), In] VBA.VbMsgBoxStyle Buttons, [Optional, MarshalAs(UnmanagedType.BStr), In] string Title, [MarshalAs(UnmanagedType.BStr), In] string MessageGUID = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809461)]
        bool IsCheckForUpdatesNow();
        /// <summary>
        /// These getters marshal back COM interface pointers typed from several libraries
        /// (LormeVio, RennoVel, DynaRegistry), and the runtime wraps each one before the caller
        /// sees it.
        /// </summary>
        CDatabase Database { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CSettings Settings { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CLanguages Languages { [return: MarshalAs(UnmanagedType.Interface)] get; }
        DynaRegistry.CRegistry Registry { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CAppEvents Events { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CUtils Utils { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CLogManager LogManager { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CAddonUtils AddonUtils { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CModules Modules { [return: MarshalAs(UnmanagedType.Interface)] get; }
        LormeVio.CProperties Config { [return: MarshalAs(UnmanagedType.Interface)] get; }
        LormeVio.CSecurity Security { [return: MarshalAs(UnmanagedType.Interface)] get; }
        RennoVel.CLicensing Licensing { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CLicensingHelper LicensingHelper { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CBusinessObjectUtils BusinessObjectUtils { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CCompany Company { [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Every string property here crosses COM as a BSTR in both directions.
        /// </summary>
        string Title { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string SystemManagerTitle { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string ApplicationName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string TordezoTitle { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string Key { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string Version { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string ProductGUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// The working folder that LoadConfig read; FrameworkPath is the framework's own folder.
        /// </summary>
        string Path { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        string StartupInfo { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FrameworkPath { [return: MarshalAs(UnmanagedType.BStr)] get; }
        int DebugLevel { get; }
        /// <summary>
        /// MainFormHwnd, Edition and IsUnattended are among the few settable properties, so their
        /// values are written into the COM object rather than only read from it.
        /// </summary>
        int MainFormHwnd { get; set; }
        EditionEnum Edition { get; set; }
        bool IsFrameworkInitialized { get; }
        LormeVio.CProperties Properties { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CInterProcessEvents InterProcessEvents { [return: MarshalAs(UnmanagedType.Interface)] get; }
        string FrameworkVersion { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FrameworkMinVersion { [return: MarshalAs(UnmanagedType.BStr)] get; }
        bool IsDevEnv { get; }
        bool IsUnattended { get; set; }
        /// <summary>
        /// Takes two flags, so it is declared as a method; a call with no arguments runs with
        /// IncludeKeyPath = false and AllUsers = true.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        string DataPath([In] bool IncludeKeyPath = false, [In] bool AllUsers = true);
        /// <summary>
        /// ID is required, and ProjectName defaults to empty when omitted.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetText([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string ProjectName = "");
    }
}
