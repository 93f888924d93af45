/*
 * Sequential 4-byte-packed command-invocation settings; set dwcbSize to the struct's marshaled
 * size before use.
 */
namespace olelib {
    using System.Runtime.InteropServices;    
    
    
    [StructLayoutAttribute(LayoutKind.Sequential, Pack=4)]
    public struct URLINVOKECOMMANDINFO {
        
        public int dwcbSize;
        
        public IURL_INVOKECOMMAND_FLAGS dwFlags;
        
        public int hwndParent;
        
        public int pcszVerb;
    }
}
