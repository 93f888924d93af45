/*
 * Category record whose 256-byte description buffer the marshaller copies inline.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CATEGORYINFO {
        
        // Fields
        public UUID catid;
        
        public int lcid;
        
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=256)]
        public byte[] szDescription;
    }
}
