/*
 * Bit flags starting at bit 16, each double the one before, from 65536 to 1048576, so they OR
 * together.
 */
namespace olelib {
    
    
    public enum BINDINFO_OPTIONS {
        
        // Fields
        BINDINFO_OPTIONS_WININETFLAG = 65536,
        
        BINDINFO_OPTIONS_ENABLE_UTF8 = 131072,
        
        BINDINFO_OPTIONS_DISABLE_UTF8 = 262144,
        
        BINDINFO_OPTIONS_USE_IE_ENCODING = 524288,
        
        BINDINFO_OPTIONS_BINDTOOBJECT = 1048576,
    }
}
