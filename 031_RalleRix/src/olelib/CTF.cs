/*
 * Bit flags 1 to 16 that combine with OR, one per option.
 */
namespace olelib {
    
    
    public enum CTF {
        
        // Fields
        CTF_INSIST = 1,
        
        CTF_THREAD_REF = 2,
        
        CTF_PROCESS_REF = 4,
        
        CTF_COINIT = 8,
        
        CTF_FREELIBANDEXIT = 16,
    }
}
