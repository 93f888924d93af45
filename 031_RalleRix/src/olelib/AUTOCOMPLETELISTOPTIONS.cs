/*
 * Bit flags that combine with OR; ACLO_NONE = 0 sets none, and 1 | 4 selects CURRENTDIR with
 * DESKTOP.
 */
namespace olelib {
    
    
    public enum AUTOCOMPLETELISTOPTIONS {
        
        // Fields
        ACLO_NONE = 0,
        
        ACLO_CURRENTDIR = 1,
        
        ACLO_MYCOMPUTER = 2,
        
        ACLO_DESKTOP = 4,
        
        ACLO_FAVORITES = 8,
        
        ACLO_FILESYSONLY = 16,
    }
}
