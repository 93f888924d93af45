namespace EvmeVio
{
    
    /// <summary>
    /// Specifies Log Entry Type.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("C269175E-0314-4999-856B-F5C79F2CF03E")]
    public enum LogManagerTypeEnum
    {
        
        /// <summary>
        /// Informational messages that highlight the progress of the application at coarse-grained level.
        /// </summary>
        lmteInformation = 0,
        
        /// <summary>
        /// Fine-grained informational events that are most useful to debug the application.
        /// </summary>
        lmteDebug = 1,
        
        /// <summary>
        /// Potentially harmful situations.
        /// </summary>
        lmteWarning = 2,
        
        /// <summary>
        /// Error events of considerable importance that will prevent normal program execution.
        /// </summary>
        lmteError = 3,
    }
}
