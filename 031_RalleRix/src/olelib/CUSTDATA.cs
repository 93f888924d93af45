/*
 * Counted array: cCustData items at the address held in prgCustData.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CUSTDATA {
        
        // Fields
        public int cCustData;
        
        public int prgCustData;
    }
}
