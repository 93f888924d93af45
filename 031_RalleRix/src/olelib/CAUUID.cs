/*
 * Counted array of UUIDs: cElems entries starting at the address in pElems.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CAUUID {
        
        // Fields
        public int cElems;
        
        public int pElems;
    }
}
