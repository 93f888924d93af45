namespace EvmeVio
{
    
    /// <summary>
    /// Defines the different settings LibrarianType can have.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("22503BD2-9315-4B4B-BE46-B70900DE2152")]
    public enum LibTypeEnum
    {
        
        /// <summary>
        /// Default setting, means unknown and makes Librarian figuring it by checking registry entries.
        /// </summary>
        lteUnknown = 0,
        
        /// <summary>
        /// Librarian is in com mode.
        /// </summary>
        lteCOM = 1,
        
        /// <summary>
        /// Librarian is in .NET mode.
        /// </summary>
        lteNet = 2,
    }
}
