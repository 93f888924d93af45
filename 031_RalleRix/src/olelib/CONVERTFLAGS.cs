/*
 * Dialog option bits from 1 to 256, one per bit, so they combine with OR, e.g. SHOWHELPBUTTON |
 * CONVERTONLY = 257.
 */
namespace olelib {
    
    
    public enum CONVERTFLAGS {
        
        // Fields
        CF_SHOWHELPBUTTON = 1,
        
        CF_SETCONVERTDEFAULT = 2,
        
        CF_SETACTIVATEDEFAULT = 4,
        
        CF_SELECTCONVERTTO = 8,
        
        CF_SELECTACTIVATEAS = 16,
        
        CF_DISABLEDISPLAYASICON = 32,
        
        CF_DISABLEACTIVATEAS = 64,
        
        CF_HIDECHANGEICON = 128,
        
        CF_CONVERTONLY = 256,
    }
}
