/*
 * Exposes a COM licensing object to managed code. Loading, activation, refresh and edition queries
 * all run in the COM object, and the extern members only describe how arguments and results are
 * marshaled. Most members return a bool, which COM interop marshals by default as a VARIANT_BOOL.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("B097DC68-F962-4BFB-9ABC-AAD78B51ECF3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CLicensingHelperClass : _CLicensingHelper, CLicensingHelper {
        
        /// <summary>
        /// C# defaults fill in omitted arguments at the call site, so LoadLicenses() sends true and
        /// false. These values are compiled into each caller's own code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern bool LoadLicenses(
                        [In()] bool AllowActivation = true, 
                        [In()] bool SkipRefresh = false);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern void RefreshLicensesSettings();
        
        /// <summary>
        /// Omitting the key sends an empty BSTR rather than no argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern bool ActivateProduct([In()] [MarshalAs(UnmanagedType.BStr)] string ProductKey = "");
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern bool SilentReactivation();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern bool GetSynergyDeveloperPrefix([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string DevPrefix);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern bool GetSynergyDeveloperData([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string DevCode);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public virtual extern void KillApp();
        
        /// <summary>
        /// ErrorCode is optional with a default of 0 and is passed by reference, so the COM side
        /// can write a code back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        public virtual extern bool AuthenticateProduct([In()] [Out()] [Optional()] [DefaultParameterValue(0)] ref int ErrorCode);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        public virtual extern bool RefreshLicenses([In()] bool AllowKillApp = true);
        
        /// <summary>
        /// ShowMessage defaults to false. Message and ExpressOnly are in/out, so the call can hand
        /// back text and a flag alongside the bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        public virtual extern bool IsSQLServerLicensed(
                        [In()] [Optional()] [DefaultParameterValue(false)] bool ShowMessage, 
                        [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string Message, 
                        [In()] [Out()] [Optional()] ref bool ExpressOnly);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        public virtual extern bool IsEnterpriseSQL();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        public virtual extern bool IsDashboardLicensed();

        /// <summary>
        /// Read-only property with no DispId, reached through the implemented interfaces; the
        /// getter is its only accessor.
        /// </summary>
        public virtual extern DashboardEditionEnum DashboardEdition { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        public virtual extern bool SilentRefreshLicenses();
    }
}
