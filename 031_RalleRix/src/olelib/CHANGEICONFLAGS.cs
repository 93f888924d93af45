/*
 * Dialog option bits 1 to 16, one flag per bit, combinable with OR.
 */
namespace olelib {
    
    
    public enum CHANGEICONFLAGS {
        
        // Fields
        CIF_SHOWHELP = 1,
        
        CIF_SELECTCURRENT = 2,
        
        CIF_SELECTDEFAULT = 4,
        
        CIF_SELECTFROMFILE = 8,
        
        CIF_USEICONEXE = 16,
    }
}
