/*
 * Counted array: cElems items at the address held in pElems.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CADWORD {
        
        // Fields
        public int cElems;
        
        public int pElems;
    }
}
