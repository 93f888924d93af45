/*
 * Declares sequential, 4-byte-packed structures and one enum for Windows API calls, so managed
 * fields land at the offsets native code expects. Bitmap info structs pair a header with a color
 * table of fixed length, and BY_HANDLE_FILE_INFORMATION reads its 64-bit time fields through
 * Currency marshaling.
 */
namespace Win
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// One int and four shorts give a 12-byte header.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BITMAPCOREHEADER
    {
        public int bcSize;
        public short bcWidth;
        public short bcHeight;
        public short bcPlanes;
        public short bcBitCount;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BITMAPCOREINFO
    {
        public BITMAPCOREHEADER bmciHeader;
        /// <summary>
        /// ByValArray copies exactly one color entry inline, right after the header.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
        public RGBTRIPLE[] bmciColors;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BITMAPCOREINFO256
    {
        public BITMAPCOREHEADER bmciHeader;
        /// <summary>
        /// Same header with 256 inline color entries, enough for a full 8-bit palette.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=0x100)]
        public RGBTRIPLE[] bmciColors;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BITMAPINFO
    {
        public BITMAPINFOHEADER bmiHeader;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
        public RGBQUAD[] bmiColors;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BITMAPINFO256
    {
        public BITMAPINFOHEADER bmiHeader;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=0x100)]
        public RGBQUAD[] bmiColors;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BROADCASTSYSMSG
    {
        public int uiMessage;
        public int wParam;
        public IntPtr lParam;
    }

    /// <summary>
    /// Every field is a 32-bit int, so the struct is 32 bytes with no padding.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BROWSEINFO
    {
        public int hwndOwner;
        public int pidlRoot;
        public int pszDisplayName;
        public int lpszTitle;
        public int ulFlags;
        public int lpfn;
        public int lParam;
        public int iImage;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct BY_HANDLE_FILE_INFORMATION
    {
        public int dwFileAttributes;
        /// <summary>
        /// Each 8-byte time is read as an OLE currency, a 64-bit integer scaled by 10,000, so the
        /// decimal equals the raw value divided by 10,000. With Pack=4 the times sit at offsets 4,
        /// 12 and 20, and the whole struct is 52 bytes.
        /// </summary>
        [MarshalAs(UnmanagedType.Currency)]
        public decimal ftCreationTime;
        [MarshalAs(UnmanagedType.Currency)]
        public decimal ftLastAccessTime;
        [MarshalAs(UnmanagedType.Currency)]
        public decimal ftLastWriteTime;
        public int dwVolumeSerialNumber;
        public int nFileSizeHigh;
        public int nFileSizeLow;
        public int nNumberOfLinks;
        public int nFileIndexHigh;
        public int nFileIndexLow;
    }

    /// <summary>
    /// Mirrors the Win32 integer boolean, with 0 for false and 1 for true.
    /// </summary>
    public enum BOOL
    {
        APIFALSE = 0,
        APITRUE = 1
    }
}
