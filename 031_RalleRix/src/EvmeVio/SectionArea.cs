namespace EvmeVio
{
    
    /// <summary>
    /// Specifies Section Area.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("ABE663CE-FAD9-4C76-BC40-4BED4158E55B")]
    public enum SectionArea
    {
        
        /// <summary>
        /// Header.
        /// </summary>
        saHeader = 1,
        
        /// <summary>
        /// Detail.
        /// </summary>
        saDetail = 2,
    }
}
