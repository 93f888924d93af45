/*
 * Holds one value, ASSOCENUM_NONE, equal to zero.
 */
namespace olelib {
    
    
    public enum ASSOCENUM {
        
        // Fields
        ASSOCENUM_NONE = 0,
    }
}
