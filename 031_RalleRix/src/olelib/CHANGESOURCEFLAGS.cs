/*
 * Dialog option bits 1, 2, 4 and 8, combinable with OR.
 */
namespace olelib {
    
    
    public enum CHANGESOURCEFLAGS {
        
        // Fields
        CSF_SHOWHELP = 1,
        
        CSF_VALIDSOURCE = 2,
        
        CSF_ONLYGETSOURCE = 4,
        
        CSF_EXPLORER = 8,
    }
}
