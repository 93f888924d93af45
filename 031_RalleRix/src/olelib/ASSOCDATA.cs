/*
 * Association data kinds numbered 1 to 4; ASSOCDATA_MAX = 5 marks the end of the range.
 */
namespace olelib {
    
    
    public enum ASSOCDATA {
        
        // Fields
        ASSOCDATA_MSIDESCRIPTOR = 1,
        
        ASSOCDATA_NOACTIVATEHANDLER = 2,
        
        ASSOCDATA_QUERYCLASSSTORE = 3,
        
        ASSOCDATA_HASPERUSERASSOC = 4,
        
        ASSOCDATA_MAX = 5,
    }
}
