namespace EvmeVio
{
    
    /// <summary>
    /// Class IXMLDocumentUpdaterClass.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("A4CFD486-E7D2-495C-A18A-1E5B81B1FDCE")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class IXMLDocumentUpdaterClass : EvmeVio._IXMLDocumentUpdater, EvmeVio.IXMLDocumentUpdater
    {
        
        /// <summary>
        /// Updates the specified document.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        public virtual extern bool Execute([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document, [global::System.Runtime.InteropServices.InAttribute()] int XMLDocumentVersionInfo, [global::System.Runtime.InteropServices.InAttribute()] int CurrentSystemVersionInfo);
    }
}
