/*
 * Parameter flag bits, each a separate power of two, with PARAMFLAG_NONE as zero.
 */
namespace TLI {
    public enum ParamFlags {
        
        PARAMFLAG_NONE = 0,
        
        PARAMFLAG_FIN = 1,
        
        PARAMFLAG_FOUT = 2,
        
        PARAMFLAG_FLCID = 4,
        
        PARAMFLAG_FRETVAL = 8,
        
        PARAMFLAG_FOPT = 16,
        
        PARAMFLAG_FHASDEFAULT = 32,
        
        PARAMFLAG_FHASCUSTDATA = 64,
    }
}
