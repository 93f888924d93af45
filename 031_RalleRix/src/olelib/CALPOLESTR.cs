/*
 * Counted array of string pointers; pElems holds the address of cElems entries.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CALPOLESTR {
        
        // Fields
        public int cElems;
        
        public int pElems;
    }
}
