namespace EvmeVio {
    
    
    /// <summary>
    /// Specifies ResolveConflict options.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("23E737BA-1AAF-4C32-A280-1DA0EC5714B1")]
    public enum ResolveConflictOptionsEnum {
        
        /// <summary>
        /// Default Resolve Conflict action.
        /// </summary>
        rcoDefault = 0,
        
        /// <summary>
        /// Ignore all conflicts, perform synchronize only.
        /// </summary>
        rcoResync = 1,
    }
}
