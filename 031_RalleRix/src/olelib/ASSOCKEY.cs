/*
 * Association key kinds 1 to 4; ASSOCKEY_MAX = 5 bounds the range.
 */
namespace olelib {
    
    
    public enum ASSOCKEY {
        
        // Fields
        ASSOCKEY_SHELLEXECCLASS = 1,
        
        ASSOCKEY_APP = 2,
        
        ASSOCKEY_CLASS = 3,
        
        ASSOCKEY_BASECLASS = 4,
        
        ASSOCKEY_MAX = 5,
    }
}
