/*
 * Context-menu target codes 0 to 8. They are plain sequential values, not bits, so they do not OR
 * together, and a zeroed value means DEFAULT.
 */
namespace olelib {
    
    
    public enum ContextMenuTarget {
        
        // Fields
        CONTEXT_MENU_DEFAULT = 0,
        
        CONTEXT_MENU_IMAGE = 1,
        
        CONTEXT_MENU_CONTROL = 2,
        
        CONTEXT_MENU_TABLE = 3,
        
        CONTEXT_MENU_SELECTION = 4,
        
        CONTEXT_MENU_LINK = 5,
        
        CONTEXT_MENU_ANCHOR = 6,
        
        CONTEXT_MENU_IMGDYNSRC = 7,
        
        CONTEXT_MENU_IMGART = 8,
    }
}
