/*
 * Bind options in native sequential order; the enum-typed grfFlags and grfMode still occupy four
 * bytes each, like the int fields.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct BIND_OPTS2 {
        
        // Fields
        public int cbStruct;
        
        public BIND_FLAGS grfFlags;
        
        public STGM grfMode;
        
        public int dwTickCountDeadline;
        
        public int dwTrackFlags;
        
        public int dwClassContext;
        
        public int Locale;
        
        /// <summary>
        /// A raw pointer held as an int.
        /// </summary>
        public int pServerInfo;
    }
}
