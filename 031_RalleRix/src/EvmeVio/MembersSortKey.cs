namespace EvmeVio
{
    
    /// <summary>
    /// Specifies Members Sort Key.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("2A6160C4-0C93-4FD6-8B58-77E53536C2BC")]
    public enum MembersSortKey
    {
        
        /// <summary>
        /// Member Name.
        /// </summary>
        mskName = 1,
        
        /// <summary>
        /// Member Description.
        /// </summary>
        mskDescription = 2,
        
        /// <summary>
        /// Validation Order.
        /// </summary>
        mskValidationOrder = 3,
        mskDataDictionaryOrder = 4,
    }
}
