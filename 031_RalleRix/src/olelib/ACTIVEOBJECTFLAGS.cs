/*
 * Two registration modes; STRONG is 0, so an unset value means strong.
 */
namespace olelib {
    
    
    public enum ACTIVEOBJECTFLAGS {
        
        // Fields
        ACTIVEOBJECT_STRONG = 0,
        
        ACTIVEOBJECT_WEAK = 1,
    }
}
