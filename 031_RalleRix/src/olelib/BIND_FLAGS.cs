/*
 * Two bit flags, 1 and 2, that combine with OR.
 */
namespace olelib {
    
    
    public enum BIND_FLAGS {
        
        // Fields
        BIND_MAYBOTHERUSER = 1,
        
        BIND_JUSTTESTEXISTENCE = 2,
    }
}
