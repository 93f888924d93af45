namespace EvmeVio
{
    
    /// <summary>
    /// Open dataset options.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("9578E711-653D-43C4-A334-AE0D29E9C0CF")]
    public enum OpenOptionsEnum
    {
        
        /// <summary>
        /// Default options.
        /// </summary>
        ooDefault = 0,
        
        /// <summary>
        /// No check data conflict.
        /// </summary>
        ooAppendOnlyNoCheck = 1,
        
        /// <summary>
        /// Parse only.
        /// </summary>
        ooParseOnly = 2,
        
        /// <summary>
        /// Create Dataset without DynaStamp.
        /// </summary>
        ooNoDynaStamp = 4,
        
        /// <summary>
        /// Asynchronous execute.
        /// </summary>
        ooAsyncExecute = 8,
        
        /// <summary>
        /// Asynchronous fetch.
        /// </summary>
        ooAsyncFetch = 16,
    }
}
