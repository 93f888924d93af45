/*
 * Declares the COM interface through which an add-on is installed, uninstalled, activated,
 * deactivated and brought up to date. It also exposes the add-on's kind, active flag and priority,
 * and its identity, developer, licensing and loader objects. The attributed lifecycle methods
 * return a VARIANT_BOOL that the marshaler turns into a .NET bool. Install and Activate can
 * receive the already installed add-ons, and Install and Uninstall take an optional progress
 * object. Because the interface is COM-imported, the runtime calls its members by slot in
 * declaration order, so that order must match the COM type library.
 */
namespace EvmeVio {
    
    
    /// <summary>
    /// Interface for the 'Addon' class.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("09070ED1-B5AD-4D93-86A8-036248DD6733")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _IAddon {
        
        /// <summary>
        /// Executed whenever an Addon is being installed.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool Install([global::System.Runtime.InteropServices.In()][global::System.Runtime.InteropServices.Optional()][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)][global::System.Runtime.CompilerServices.IDispatchConstantAttribute()] EvmeVio.IAddons InstalledAddons, [global::System.Runtime.InteropServices.In()][global::System.Runtime.InteropServices.Optional()][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.IProgress Progress);
        
        /// <summary>
        /// Executed whenever an Addon is being uninstalled.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool Uninstall([global::System.Runtime.InteropServices.In()][global::System.Runtime.InteropServices.Optional()][global::System.Runtime.InteropServices.DefaultParameterValue(true)] bool Silent, [global::System.Runtime.InteropServices.In()][global::System.Runtime.InteropServices.Optional()][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.IProgress Progress);
        
        /// <summary>
        /// Executed whenever an Addon is being activated.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool Activate([global::System.Runtime.InteropServices.In()] bool AllUsers, [global::System.Runtime.InteropServices.In()][global::System.Runtime.InteropServices.Optional()][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IAddons InstalledAddons);
        
        /// <summary>
        /// Executed whenever an Addon is being deactivated.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool Deactivate([global::System.Runtime.InteropServices.In()] bool AllUsers);
        
        /// <summary>
        /// Updates the Addon to the current version.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool UpdateToCurrentVersion();
        /// <summary>
        /// The members from here on carry no DispId or marshaling attributes, so they rely on
        /// default interop marshaling, and their position after UpdateToCurrentVersion still fixes
        /// their slots.
        /// </summary>
        AddonKind Kind { get; set; }
        /// <summary>
        /// IsActive can be set directly, apart from Activate and Deactivate, which also take an
        /// AllUsers flag.
        /// </summary>
        bool IsActive { get; set; }
        /// <summary>
        /// Priority is a plain int, and the managed side checks no range on it.
        /// </summary>
        int Priority { get; set; }
        /// <summary>
        /// Identification, Developer, Licensing and Loader are read-only, so callers can change
        /// properties on the returned objects but cannot replace the objects themselves.
        /// </summary>
        IAddonId Identification { get; }
        IAddonDeveloper Developer { get; }
        /// <summary>
        /// The licensing interface in this namespace declares a settable Addon property of type
        /// IAddon, which gives a path back from the licensing object to an add-on.
        /// </summary>
        IAddonLicensing Licensing { get; }
        IAddonLoader Loader { get; }
        /// <summary>
        /// Unlike the lifecycle methods above, UpdateDatabase has no VariantBool return attribute,
        /// so its bool uses the default interop mapping.
        /// </summary>
        bool UpdateDatabase();
    }
}
