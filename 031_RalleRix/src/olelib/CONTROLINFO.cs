/*
 * cb holds the byte size, haccel a raw handle as an int, cAccel a 16-bit count and dwFlags
 * CTRLINFO bits.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CONTROLINFO {
        
        // Fields
        public int cb;
        
        public int haccel;
        
        public short cAccel;
        
        public CTRLINFO dwFlags;
    }
}
