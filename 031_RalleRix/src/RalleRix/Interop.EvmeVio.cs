/*
 * Declares two COM interfaces: one whose only member clears a cache, and one that loads,
 * refreshes, activates and checks product licences and reports an edition. Most checks answer a
 * bool and hand back further text or codes through by-reference arguments. Every member is
 * bodiless, so calls reach the COM object behind the reference. Many parameters carry Optional and
 * DefaultParameterValue, so a C# caller can omit them and get the listed value.
 */
#pragma warning disable 108, 114, 1591

namespace RalleRix
{
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Flags 4304 mean dispatchable, non-extensible, dual and hidden; members bind by vtable
    /// position, so their order must match the component.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    [System.Runtime.InteropServices.GuidAttribute("1FC60ABC-6897-4B04-8F80-DFFD152BA9D5")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _CMember
    {
        
        /// <summary>
        /// Omitting CurrentOnly sends false, supplied by DefaultParameterValue.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809404)]
        void ClearCache([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool CurrentOnly);
    }
    
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    [System.Runtime.InteropServices.GuidAttribute("BA63E264-923E-4132-BF72-F1E4B6A3DD00")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _CLicensingHelper
    {
        
        /// <summary>
        /// Both flags are optional: LoadLicenses() is the same call as LoadLicenses(true, false),
        /// with activation allowed and refresh not skipped.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        bool LoadLicenses([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(true)] bool AllowActivation, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool SkipRefresh);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        void RefreshLicensesSettings();
        
        /// <summary>
        /// Leaving out ProductKey sends an empty string rather than null, because its
        /// DefaultParameterValue is the empty string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        bool ActivateProduct([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ProductKey);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        bool SilentReactivation();
        
        /// <summary>
        /// DevPrefix is In and Out by reference. The caller's string is marshaled in as a BSTR, and
        /// whatever the component writes comes back in the same variable, separate from the bool
        /// result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        bool GetSynergyDeveloperPrefix([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string DevPrefix);
        
        /// <summary>
        /// Same pattern as GetSynergyDeveloperPrefix: a bool result plus a string returned through
        /// DevCode.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        bool GetSynergyDeveloperData([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string DevCode);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        void KillApp();
        
        /// <summary>
        /// ErrorCode is copied in and back out, so the variable passed can hold a code written by
        /// the component whatever the bool result; its default is 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        bool AuthenticateProduct([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] ref int ErrorCode);
        
        /// <summary>
        /// AllowKillApp defaults to true when omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        bool RefreshLicenses([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(true)] bool AllowKillApp);
        
        /// <summary>
        /// ShowMessage defaults to false. Message and ExpressOnly are Optional with no default
        /// value and travel both ways by reference, so values the component sets arrive in the
        /// caller's variables.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        bool IsSQLServerLicensed([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool ShowMessage, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Message, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] ref bool ExpressOnly);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        bool IsEnterpriseSQL();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        bool IsDashboardLicensed();

        /// <summary>
        /// Read-only property with no DispId. It sits between two methods and holds that vtable
        /// position, so moving it would shift the slots of every method after it.
        /// </summary>
        DashboardEditionEnum DashboardEdition { get; }
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        bool SilentRefreshLicenses();
    }
}
