/*
 * Library flag bits, each a separate power of two.
 */
namespace TLI {
    public enum LibFlags {
        
        LIBFLAG_FRESTRICTED = 1,
        
        LIBFLAG_FCONTROL = 2,
        
        LIBFLAG_FHIDDEN = 4,
        
        LIBFLAG_FHASDISKIMAGE = 8,
    }
}
