/*
 * Enumeration option values; ACEO_FIRSTUNUSED sits at bit 16 (65536).
 */
namespace olelib {
    
    
    public enum ACENUMOPTION {
        
        // Fields
        ACEO_NONE = 0,
        
        ACEO_MOSTRECENTFIRST = 1,
        
        ACEO_FIRSTUNUSED = 65536,
    }
}
