/*
 * Notification bits 1 to 16; several may be set together, e.g. FIRST | LAST = 5.
 */
namespace olelib {
    
    
    public enum BSCF {
        
        // Fields
        BSCF_FIRSTDATANOTIFICATION = 1,
        
        BSCF_INTERMEDIATEDATANOTIFICATION = 2,
        
        BSCF_LASTDATANOTIFICATION = 4,
        
        BSCF_DATAFULLYAVAILABLE = 8,
        
        BSCF_AVAILABLEDATASIZEUNKNOWN = 16,
    }
}
