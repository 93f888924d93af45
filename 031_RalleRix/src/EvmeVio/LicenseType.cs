namespace EvmeVio
{
    
    /// <summary>
    /// The DataEngine license type.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("8DD0CF8E-5163-43FF-A0FB-05C7D8C2ACC0")]
    public enum LicenseType
    {
        
        /// <summary>
        /// No license.
        /// </summary>
        ltNoLicense = 0,
        
        /// <summary>
        /// License required.
        /// </summary>
        ltRequired = 1,
        
        /// <summary>
        /// Free license.
        /// </summary>
        ltFree = 2,
    }
}
