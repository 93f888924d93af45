/*
 * Binding information in sequential native layout, packed to 4 bytes so field offsets match the
 * unmanaged struct; cbSize carries the struct's byte size.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct BINDINFO {
        
        // Fields
        public int cbSize;
        
        /// <summary>
        /// String fields such as szExtraInfo and szCustomVerb are raw addresses held in ints, not
        /// marshalled strings.
        /// </summary>
        public int szExtraInfo;
        
        public STGMEDIUM stgmedData;
        
        public int grfBindInfoF;
        
        public int dwBindVerb;
        
        public int szCustomVerb;
        
        public int cbstgmedData;
        
        public int dwOptions;
        
        public int dwOptionsFlags;
        
        public int dwCodePage;
        
        public SECURITY_ATTRIBUTES securityAttributes;
        
        public UUID iid;
        
        [MarshalAs(UnmanagedType.IUnknown)]
        public object pUnk;
        
        public int dwReserved;
    }
}
