/*
 * Bit flags 1, 2 and 4, each disabling one button.
 */
namespace olelib {
    
    
    public enum BUSYFLAGS {
        
        // Fields
        BZ_DISABLECANCELBUTTON = 1,
        
        BZ_DISABLESWITCHTOBUTTON = 2,
        
        BZ_DISABLERETRYBUTTON = 4,
    }
}
