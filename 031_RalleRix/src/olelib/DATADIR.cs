/*
 * Direction codes: 1 to get data, 2 to set it.
 */
namespace olelib {
    
    
    public enum DATADIR {
        
        // Fields
        DATADIR_GET = 1,
        
        DATADIR_SET = 2,
    }
}
