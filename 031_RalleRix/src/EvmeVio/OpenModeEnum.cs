namespace EvmeVio
{
    
    /// <summary>
    /// Specifies dataset Open Mode.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("20F8DB6F-7B48-43FA-B05E-D16B49310975")]
    public enum OpenModeEnum
    {
        
        /// <summary>
        /// Default Mode.
        /// </summary>
        omDefault = 0,
        
        /// <summary>
        /// Append Only Mode.
        /// </summary>
        omAppendOnly = 1,
        
        /// <summary>
        /// Forward Only Mode.
        /// </summary>
        omForwardOnly = 2,
        
        /// <summary>
        /// Read Only Mode.
        /// </summary>
        omReadOnly = 4,
    }
}
