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
    /// The GUID, dispatch IDs and method order must match the COM type library exactly; renaming,
    /// reordering or inserting members breaks vtable calls from early-bound clients.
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
        /// Getter and setter share one DispId because COM sees them as a single property; keep both
        /// IDs equal when changing either.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1745027142)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IFormFactory get_FormFactory();
        /// <summary>
        /// The setter takes the value by ref, so the callee may replace the caller's reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1745027142)]
        void set_FormFactory([In, Out, MarshalAs(UnmanagedType.Interface)] ref IFormFactory value);

        /// <summary>
        /// Same shared-DispId rule as FormFactory applies to this getter and setter pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1745027115)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IEventHandler get_EventHandler();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1745027115)]
        void set_EventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref IEventHandler value);

        /// <summary>
        /// EventType defaults to etInformation when the caller omits it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809425)]
        void LogEvent([In, MarshalAs(UnmanagedType.BStr)] string Text, [In] EventTypeEnum EventType = EventTypeEnum.etInformation);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809427)]
        bool InitFramework();
        /// <summary>
        /// PreLoadConfig and FinishLoadConfig are the two halves of a split load; LoadConfig takes
        /// the same AppPath in a single call.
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
        /// Properties is an optional ref argument, so the wizard may hand back a changed or new
        /// property set; empty ProgID and assembly strings are the defaults.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809439)]
        bool ShowWizard([Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties, [MarshalAs(UnmanagedType.BStr), In] string WizardPageProgID = "", [MarshalAs(UnmanagedType.BStr), In] string WizardPageAssembly = "");
        /// <summary>
        /// ModulesUpdated is optional and passed by ref so the caller can learn whether module
        /// licences changed.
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
        /// Buttons defaults to vbInformation through DefaultParameterValue; Title is optional and
        /// MessageGUID defaults to an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809444)]
        VBA.VbMsgBoxResult ShowMessage([MarshalAs(UnmanagedType.BStr), In] string Prompt, [Optional, DefaultParameterValue(VBA.VbMsgBoxStyle.vbInformation), In] VBA.VbMsgBoxStyle Buttons, [Optional, MarshalAs(UnmanagedType.BStr), In] string Title, [MarshalAs(UnmanagedType.BStr), In] string MessageGUID = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809461)]
        bool IsCheckForUpdatesNow();
    }
}
