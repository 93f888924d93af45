/*
 * Declares the COM licensing interface of an add-on. AllowEdit and AllowCopy answer whether the
 * add-on may be edited or copied, ValidateUserLicense checks the user license, and
 * RetrieveDaysLeft returns only the remaining days. The three bool methods return a VARIANT_BOOL
 * that is converted to a .NET bool. ValidateUserLicense marks its two ref arguments In and Out, so
 * the values left in them are copied back to the caller, and when omitted they default to -1 and
 * false.
 */
namespace EvmeVio {
    
    
    /// <summary>
    /// Interface for the AddonLicensing class.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("AFC539B1-8958-46F1-A3D6-C4241EB9C38D")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _IAddonLicensing {
        
        /// <summary>
        /// Executed whenever an Addon is being Edited.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool AllowEdit();
        
        /// <summary>
        /// Executed whenever an Addon is being Copied.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool AllowCopy();
        
        /// <summary>
        /// Validates the user license of the Addon.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        bool ValidateUserLicense([global::System.Runtime.InteropServices.In()][global::System.Runtime.InteropServices.Out()][global::System.Runtime.InteropServices.Optional][global::System.Runtime.InteropServices.DefaultParameterValue(-1)] ref int DaysLeft, [global::System.Runtime.InteropServices.In()][global::System.Runtime.InteropServices.Out()][global::System.Runtime.InteropServices.Optional][global::System.Runtime.InteropServices.DefaultParameterValue(false)] ref bool SourceAccess);
        
        /// <summary>
        /// Returns the number of days left on the license.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        int RetrieveDaysLeft();
        /// <summary>
        /// Addon is settable, so a licensing object can be attached to an add-on, while the
        /// add-on's read-only Licensing property points the other way.
        /// </summary>
        IAddon Addon { get; set; }
        /// <summary>
        /// Despite its name, this is a LicenseType value and not a bool: 0 is ltNoLicense, 1 is
        /// ltRequired and 2 is ltFree.
        /// </summary>
        LicenseType RequiresLicense { get; set; }
    }
}
