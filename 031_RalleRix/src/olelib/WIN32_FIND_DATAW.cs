/*
 * Wide counterpart: the file name fills 520 bytes, which is 260 UTF-16 characters, and the short
 * name fills 28 bytes, which is 14.
 */
namespace olelib {
    using System.Runtime.InteropServices;    
    
    [StructLayoutAttribute(LayoutKind.Sequential, Pack=4)]
    public struct WIN32_FIND_DATAW {
        
        public int dwFileAttributes;
        
        [MarshalAsAttribute(UnmanagedType.Currency)]
        public decimal ftCreationTime;

        [MarshalAsAttribute(UnmanagedType.Currency)]
        public decimal ftLastAccessTime;

        [MarshalAsAttribute(UnmanagedType.Currency)]
        public decimal ftLastWriteTime;
        
        /// <summary>
        /// The size is nFileSizeHigh times 4,294,967,296 plus nFileSizeLow read as unsigned; for
        /// example, High 1 and Low -1 give 8,589,934,591 bytes.
        /// </summary>
        public int nFileSizeHigh;
        
        public int nFileSizeLow;
        
        public int dwReserved0;
        
        public int dwReserved1;
        
        [MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst=520, ArraySubType=UnmanagedType.U1)]
        public byte[] cFileName;
        
        [MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst=28, ArraySubType=UnmanagedType.U1)]
        public byte[] cAlternateFileName;
    }
}
