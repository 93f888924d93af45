/*
 * Verb codes 0 to 3, with GET at 0, so a zeroed field means GET.
 */
namespace olelib {
    
    
    public enum BINDVERB {
        
        // Fields
        BINDVERB_GET = 0,
        
        BINDVERB_POST = 1,
        
        BINDVERB_PUT = 2,
        
        BINDVERB_CUSTOM = 3,
    }
}
