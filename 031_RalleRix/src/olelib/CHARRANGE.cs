/*
 * Character range given by Start and end positions as two 32-bit ints.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CHARRANGE {
        
        // Fields
        public int Start;
        
        public int end;
    }
}
