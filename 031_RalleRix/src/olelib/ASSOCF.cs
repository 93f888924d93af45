/*
 * Bit flags for association queries; each value is a power of two, so they combine with bitwise
 * OR.
 */
namespace olelib {
    
    
    public enum ASSOCF {
        
        // Fields
        ASSOCF_INIT_NOREMAPCLSID = 1,
        
        ASSOCF_INIT_BYEXENAME = 2,
        
        /// <summary>
        /// Shares value 2 with ASSOCF_INIT_BYEXENAME, so both names test the same bit.
        /// </summary>
        ASSOCF_OPEN_BYEXENAME = 2,
        
        ASSOCF_INIT_DEFAULTTOSTAR = 4,
        
        ASSOCF_INIT_DEFAULTTOFOLDER = 8,
        
        ASSOCF_NOUSERSETTINGS = 16,
        
        ASSOCF_NOTRUNCATE = 32,
        
        ASSOCF_VERIFY = 64,
        
        ASSOCF_REMAPRUNDLL = 128,
        
        ASSOCF_NOFIXUPS = 256,
        
        ASSOCF_IGNOREBASECLASS = 512,
    }
}
