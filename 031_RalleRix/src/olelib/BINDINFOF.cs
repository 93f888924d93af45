/*
 * Two bit flags marking URL-encoded bind data, combinable with OR.
 */
namespace olelib {
    
    
    public enum BINDINFOF {
        
        // Fields
        BINDINFOF_URLENCODESTGMEDDATA = 1,
        
        BINDINFOF_URLENCODEDEXTRAINFO = 2,
    }
}
