/*
 * Header with cidl and a one-element offset array; the marshaller copies only that first offset.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CIDA {
        
        // Fields
        public int cidl;
        
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
        public int[] aoffset;
    }
}
