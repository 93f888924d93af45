/*
 * Four int fields in native order: platform id, high and low version, and processor architecture.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CSPLATFORM {
        
        // Fields
        public int dwPlatformId;
        
        public int dwVersionHi;
        
        public int dwVersionLo;
        
        public int dwProcessorArch;
    }
}
