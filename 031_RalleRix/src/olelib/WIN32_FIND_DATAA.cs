/*
 * Receives one file-search result in ANSI form, with the file name in 260 bytes and the short name
 * in 14 bytes.
 */
namespace olelib {
    using System.Runtime.InteropServices;    
    
    [StructLayoutAttribute(LayoutKind.Sequential, Pack=4)]
    public struct WIN32_FIND_DATAA {
        
        public int dwFileAttributes;
        
        /// <summary>
        /// Currency marshaling reads each 8-byte time as a 64-bit integer scaled by 10,000, so
        /// multiply by 10,000 to get the raw count back.
        /// </summary>
        [MarshalAsAttribute(UnmanagedType.Currency)]
        public decimal ftCreationTime;

        [MarshalAsAttribute(UnmanagedType.Currency)]
        public decimal ftLastAccessTime;

        [MarshalAsAttribute(UnmanagedType.Currency)]
        public decimal ftLastWriteTime;
        
        public int nFileSizeHigh;
        
        public int nFileSizeLow;
        
        public int dwReserved0;
        
        public int dwReserved1;
        
        [MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst=260, ArraySubType=UnmanagedType.U1)]
        public byte[] cFileName;
        
        [MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst=14, ArraySubType=UnmanagedType.U1)]
        public byte[] cAlternateFileName;
    }
}
