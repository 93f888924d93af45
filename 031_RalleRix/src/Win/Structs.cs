/*
 * Declares blittable-style structures whose sequential layout with 4-byte packing lines up field
 * by field with native Windows structures for window sizing, network provider calls, font metrics,
 * common-control notifications and tray icons. Several structures nest others by value, with a
 * notification header placed first, so one block of native memory can be read as the header and
 * then as the fuller structure. Arrays carry fixed inline sizes through MarshalAs, and handles and
 * string pointers are kept as int or IntPtr fields instead of managed references.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    /// <summary>
    /// For WM_NCCALCSIZE
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    [ComConversionLoss]
    public struct NCCALCSIZE_PARAMS
    {
        /// <summary>
        /// ByValArray with SizeConst 3 lays the rectangles inline as three consecutive RECT values
        /// instead of a pointer, so the managed array should hold exactly three elements when the
        /// struct is marshalled.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 3)]
        public RECT[] rgrc;
        /// <summary>
        /// Kept as a raw IntPtr because the native field is a pointer to another structure;
        /// ComConversionLoss marks that this detail is lost if the type is exported to COM.
        /// </summary>
        [ComConversionLoss]
        public IntPtr lppos;
    }

    /// <summary>
    /// For MPR functions
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NETCONNECTINFOSTRUCT
    {
        /// <summary>
        /// cbStructure holds the byte size of the struct, which Marshal.SizeOf gives as 20 for
        /// these five ints.
        /// </summary>
        public int cbStructure;
        public int dwFlags;
        public int dwSpeed;
        public int dwDelay;
        public int dwOptDataSize;
    }

    /// <summary>
    /// For MPR Functions
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NETINFOSTRUCT
    {
        public int cbStructure;
        public int dwProviderVersion;
        public int dwStatus;
        public int dwCharacteristics;
        public int dwHandle;
        /// <summary>
        /// The only 2-byte field among ints: with Pack = 4 it sits at offset 20, two padding bytes
        /// follow, and dwPrinters starts at 24, giving a total size of 32.
        /// </summary>
        public short wNetType;
        public int dwPrinters;
        public int dwDrives;
    }

    /// <summary>
    /// For MPR functions.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NETRESOURCE
    {
        public int dwScope;
        public int dwType;
        public int dwDisplayType;
        public int dwUsage;
        /// <summary>
        /// The LPSTR note marks these as string addresses stored as 4-byte integers rather than
        /// marshalled strings, so callers read them through Marshal helpers themselves.
        /// </summary>
        public int lpLocalName;  // LPSTR
        public int lpRemoteName;  // LPSTR
        public int lpComment;  // LPSTR
        public int lpProvider;  // LPSTR
    }

    /// <summary>
    /// For fonts
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NEWTEXTMETRIC
    {
        public int tmHeight;
        public int tmAscent;
        public int tmDescent;
        public int tmInternalLeading;
        public int tmExternalLeading;
        public int tmAveCharWidth;
        public int tmMaxCharWidth;
        public int tmWeight;
        public int tmOverhang;
        public int tmDigitizedAspectX;
        public int tmDigitizedAspectY;
        /// <summary>
        /// The nine byte fields fill offsets 44 to 52, then three padding bytes align ntmFlags to
        /// offset 56, so the whole struct is 72 bytes.
        /// </summary>
        public byte tmFirstChar;
        public byte tmLastChar;
        public byte tmDefaultChar;
        public byte tmBreakChar;
        public byte tmItalic;
        public byte tmUnderlined;
        public byte tmStruckOut;
        public byte tmPitchAndFamily;
        public byte tmCharSet;
        public int ntmFlags;
        public int ntmSizeEM;
        public int ntmCellHeight;
        public int ntmAvgWidth;
    }

    /// <summary>
    /// For fonts and EnumFontFamiliesEx
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NEWTEXTMETRICEXA
    {
        /// <summary>
        /// Embedded by value, so ntmFontSig begins right after the 72-byte metrics block.
        /// </summary>
        public NEWTEXTMETRIC ntmTm;
        public FONTSIGNATURE ntmFontSig;
    }

    /// <summary>
    /// For common controls
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMCUSTOMDRAW
    {
        /// <summary>
        /// The header is first so a pointer to the notification data can be read as NMHDR to check
        /// code before it is read as this larger struct.
        /// </summary>
        public NMHDR hdr;
        public int dwDrawStage;
        public int hDC;
        public RECT rc;
        public int dwItemSpec;
        public int uItemState;
        public int lItemlParam;
    }

    /// <summary>
    /// For common controls / Used by common controls
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMHDR
    {
        /// <summary>
        /// Three 4-byte fields, 12 bytes in total; every notification struct here begins with it.
        /// </summary>
        public int hwndFrom;
        public int idFrom;
        public int code;  // NM_ code
    }

    /// <summary>
    /// For common controls
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMLISTVIEW
    {
        public NMHDR hdr;
        public int iItem;
        public int iSubItem;
        public int uNewState;
        public int uOldState;
        public int uChanged;
        public POINTL ptAction;
        public int lParam;
    }

    /// <summary>
    /// For common controls
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMLVCACHEHINT
    {
        public NMHDR hdr;
        public int iFrom;
        public int iTo;
    }

    /// <summary>
    /// For common controls
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMLVCUSTOMDRAW
    {
        /// <summary>
        /// Starts with the whole NMCUSTOMDRAW, so list-view drawing data extends the generic
        /// custom-draw layout and shares its header offsets.
        /// </summary>
        public NMCUSTOMDRAW nmcd;
        public int clrText;
        public int clrTextBk;
    }

    /// <summary>
    /// For common controls
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMLVFINDITEM
    {
        public NMHDR hdr;
        public int iStart;
        public LVFINDINFO lvfi;
    }

    /// <summary>
    /// For common controls
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMLVODSTATECHANGE
    {
        public NMHDR hdr;
        public int iFrom;
        public int iTo;
        public int uNewState;
        public int uOldState;
    }

    /// <summary>
    /// For toolbar
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NMTOOLBAR
    {
        public NMHDR hdr;
        public int iItem;
        /// <summary>
        /// The field has the same name as its type, which C# allows; it is embedded by value
        /// between iItem and cchText.
        /// </summary>
        public TBBUTTON TBBUTTON;
        public int cchText;
        public int pszText;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct NOTIFYICONDATA
    {
        /// <summary>
        /// cbSize holds the struct's own byte size, including the 64 inline tip bytes.
        /// </summary>
        public int cbSize;
        public int hwnd;
        public int uID;
        public int uFlags;
        public int uCallbackMessage;
        public int hicon;
        /// <summary>
        /// The tooltip is a fixed 64-byte inline buffer of raw bytes, so callers encode and
        /// zero-terminate text themselves and supply an array of exactly 64 elements.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 64)]
        public byte[] szTip;
    }
}
