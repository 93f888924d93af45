namespace EvmeVio
{
    
    /// <summary>
    /// Defines the different setting for UserLevel.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("76796492-495E-40F5-806D-5435F8DD42CA")]
    public enum UserLevelEnum
    {
        
        /// <summary>
        /// Default setting, means that DynaContext.UserLevel is based on registry value, used mainly in server solutions.
        /// </summary>
        ulDefault = 0,
        
        /// <summary>
        /// Administrator user level.
        /// </summary>
        ulAdmin = 1,
    }
}
