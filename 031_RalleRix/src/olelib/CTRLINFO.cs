/*
 * Two bits, 1 and 2, stored in CONTROLINFO.dwFlags.
 */
namespace olelib {
    
    
    public enum CTRLINFO {
        
        // Fields
        CTRLINFO_EATS_RETURN = 1,
        
        CTRLINFO_EATS_ESCAPE = 2,
    }
}
