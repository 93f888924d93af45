/*
 * Declares a managed view of an existing dual COM interface with one callback, which is invoked
 * when a string is added.
 */
namespace TLI {
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8B217758-717D-11CE-AB5B-D41203C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ListBoxNotification {
        
        /// <summary>
        /// lpstr arrives as a plain 32-bit integer rather than a marshaled string, so no string
        /// conversion happens at the interop boundary.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        void OnAddString([System.Runtime.InteropServices.InAttribute()] int lpstr, [System.Runtime.InteropServices.InAttribute()] bool fUnicode);
    }
}
