/*
 * Native array descriptor holding the element type and dimension count, packed to 4 bytes.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct ARRAYDESC {
        
        // Fields
        public TYPEDESC tdescElem;
        
        public short cDims;
    }
}
