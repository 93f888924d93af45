/*
 * Three shorts packed on 2-byte boundaries, so the native struct is 6 bytes without padding.
 */
namespace olelib {
    using System.Runtime.InteropServices;    
    
    
    [StructLayoutAttribute(LayoutKind.Sequential, Pack=2)]
    public struct WEEKLY {
        
        public short WeeksInterval;
        
        public short rgfDaysOfTheWeek;
        
        public short reserved;
    }
}
