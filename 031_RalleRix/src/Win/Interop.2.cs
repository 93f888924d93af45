/*
 * Mirrors Win32 parameter blocks for the Media Control Interface and for several window, menu and
 * metafile messages as plain sequential structs that managed code fills and passes to native calls
 * by reference. Each struct keeps its fields in declared order with alignment capped at 4 bytes,
 * so the native side finds every field at the offset it expects. Every MCI block begins with a
 * dwCallback field, and string members cross the boundary as ANSI pointers. The structs hold no
 * behaviour: callers set the input fields, and fields such as dwReturn are filled in by the native
 * side.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    /// <summary>
    /// Its first five fields repeat MCI_OPEN_PARMS in the same order, so they sit at the same
    /// offsets, and dwStyle and hwndParent are appended after them.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_ANIM_OPEN_PARMS
    {
        public int dwCallback;
        public int wDeviceID;
        /// <summary>
        /// LPStr marshals each string as a pointer to a null-terminated ANSI copy, and a null
        /// string becomes a null pointer.
        /// </summary>
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrDeviceType;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrElementName;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrAlias;
        public int dwStyle;
        public int hwndParent;
    }

    /// <summary>
    /// Same layout as MCI_VD_PLAY_PARMS: the dwFrom/dwTo pair of MCI_PLAY_PARMS followed by
    /// dwSpeed.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_ANIM_PLAY_PARMS
    {
        public int dwCallback;
        public int dwFrom;
        public int dwTo;
        public int dwSpeed;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_ANIM_RECT_PARMS
    {
        public int dwCallback;
        /// <summary>
        /// The rectangle is given as an origin point plus an extent, not as two corners.
        /// </summary>
        public POINTL ptOffset;
        public POINTL ptExtent;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_ANIM_STEP_PARMS
    {
        public int dwCallback;
        public int dwFrames;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_ANIM_UPDATE_PARMS
    {
        public int dwCallback;
        public RECT rc;
        /// <summary>
        /// The device context handle is carried in a 32-bit int, like the other handle fields in
        /// this file.
        /// </summary>
        public int hDC;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_ANIM_WINDOW_PARMS
    {
        public int dwCallback;
        public int hwnd;
        public int nCmdShow;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrText;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_BREAK_PARMS
    {
        public int dwCallback;
        public int nVirtKey;
        public int hwndBreak;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_GENERIC_PARMS
    {
        /// <summary>
        /// Holds only the callback field that every MCI block here starts with, so it covers
        /// commands that take no further parameters.
        /// </summary>
        public int dwCallback;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_GETDEVCAPS_PARMS
    {
        public int dwCallback;
        /// <summary>
        /// dwItem is set by the caller to choose the capability, and the native call writes the
        /// answer into dwReturn.
        /// </summary>
        public int dwReturn;
        public int dwItem;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_INFO_PARMS
    {
        public int dwCallback;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrReturn;
        /// <summary>
        /// dwRetSize gives the length of the buffer that lpstrReturn points to.
        /// </summary>
        public int dwRetSize;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_LOAD_PARMS
    {
        public int dwCallback;
        [MarshalAs(UnmanagedType.LPStr)] public string lpFileName;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_OPEN_PARMS
    {
        public int dwCallback;
        public int wDeviceID;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrDeviceType;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrElementName;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrAlias;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_OVLY_LOAD_PARMS
    {
        public int dwCallback;
        [MarshalAs(UnmanagedType.LPStr)] public string lpFileName;
        /// <summary>
        /// The RECT follows the string pointer directly, so its offset depends on the pointer size
        /// of the process.
        /// </summary>
        public RECT rc;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_OVLY_OPEN_PARMS
    {
        public int dwCallback;
        public int wDeviceID;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrDeviceType;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrElementName;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrAlias;
        public int dwStyle;
        public int hwndParent;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_OVLY_RECT_PARMS
    {
        public int dwCallback;
        public POINTL ptOffset;
        public POINTL ptExtent;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_OVLY_SAVE_PARMS
    {
        public int dwCallback;
        [MarshalAs(UnmanagedType.LPStr)] public string lpFileName;
        public RECT rc;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_OVLY_WINDOW_PARMS
    {
        public int dwCallback;
        public int hwnd;
        public int nCmdShow;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrText;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_PLAY_PARMS
    {
        public int dwCallback;
        /// <summary>
        /// dwFrom and dwTo bound the range in the device's current time format, as set through
        /// MCI_SET_PARMS.dwTimeFormat.
        /// </summary>
        public int dwFrom;
        public int dwTo;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_RECORD_PARMS
    {
        public int dwCallback;
        public int dwFrom;
        public int dwTo;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_SAVE_PARMS
    {
        public int dwCallback;
        [MarshalAs(UnmanagedType.LPStr)] public string lpFileName;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_SEEK_PARMS
    {
        public int dwCallback;
        public int dwTo;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_SET_PARMS
    {
        public int dwCallback;
        /// <summary>
        /// dwTimeFormat changes how later dwFrom, dwTo and dwReturn position values are read.
        /// </summary>
        public int dwTimeFormat;
        public int dwAudio;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_STATUS_PARMS
    {
        public int dwCallback;
        public int dwReturn;
        /// <summary>
        /// dwTrack is only looked at for items that are reported per track; otherwise dwReturn
        /// depends only on dwItem.
        /// </summary>
        public int dwItem;
        public int dwTrack;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_SYSINFO_PARMS
    {
        public int dwCallback;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrReturn;
        public int dwRetSize;
        /// <summary>
        /// dwNumber selects which entry to report, and the name comes back through lpstrReturn,
        /// limited by dwRetSize.
        /// </summary>
        public int dwNumber;
        public int wDeviceType;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_VD_ESCAPE_PARMS
    {
        public int dwCallback;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrCommand;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_VD_PLAY_PARMS
    {
        public int dwCallback;
        public int dwFrom;
        public int dwTo;
        public int dwSpeed;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_VD_STEP_PARMS
    {
        public int dwCallback;
        public int dwFrames;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_WAVE_DELETE_PARMS
    {
        public int dwCallback;
        public int dwFrom;
        public int dwTo;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MCI_WAVE_OPEN_PARMS
    {
        public int dwCallback;
        public int wDeviceID;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrDeviceType;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrElementName;
        [MarshalAs(UnmanagedType.LPStr)] public string lpstrAlias;
        /// <summary>
        /// Appends dwBufferSeconds to the shared open layout, so waveform devices can take the same
        /// leading fields as MCI_OPEN_PARMS.
        /// </summary>
        public int dwBufferSeconds;
    }

    /// <summary>
    /// With eight ints and one IntPtr under Pack = 4, the size is 36 bytes in a 32-bit process and
    /// 40 bytes in a 64-bit one (lParam at offset 32, 8 bytes long).
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MDICREATESTRUCT
    {
        public int szClass;
        public int szTitle;
        public int hOwner;
        public int x;
        public int y;
        public int cx;
        public int cy;
        public int style;
        public IntPtr lParam;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MDINEXTMENU
    {
        /// <summary>
        /// hmenuIn is supplied by the system, and the handler writes the menu and window to move to
        /// into hmenuNext and hwndNext.
        /// </summary>
        public int hmenuIn;
        public int hmenuNext;
        public int hwndNext;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MEASUREITEMSTRUCT
    {
        public int CtlType;
        public int CtlID;
        public int itemID;
        public int itemWidth;
        /// <summary>
        /// The WM_MEASUREITEM handler writes itemWidth and itemHeight back into this struct, and
        /// the system reads them after the handler returns.
        /// </summary>
        public int itemHeight;
        public int itemData;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct METAFILEPICT
    {
        public int mm;
        public int xExt;
        public int yExt;
        public int hMF;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct METARECORD
    {
        public int rdSize;
        public short rdFunction;
        /// <summary>
        /// ByValArray with SizeConst = 1 marshals exactly one short inline, so only the first
        /// parameter of a record crosses the boundary and any longer tail is not copied.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 1)] public short[] rdParm;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MINMAXINFO
    {
        /// <summary>
        /// The five points are read and written in place during WM_GETMINMAXINFO handling, and
        /// their order has to stay as declared.
        /// </summary>
        public POINTL ptReserved;
        public POINTL ptMaxSize;
        public POINTL ptMaxPosition;
        public POINTL ptMinTrackSize;
        public POINTL ptMaxTrackSize;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct MSGBOXPARAMS
    {
        /// <summary>
        /// The caller sets cbSize to the struct size; with ten 4-byte ints and no padding,
        /// Marshal.SizeOf gives 40.
        /// </summary>
        public int cbSize;
        public int hwndOwner;
        public int hInstance;
        public int lpszText;
        public int lpszCaption;
        public int dwStyle;
        public int lpszIcon;
        public int dwContextHelpId;
        /// <summary>
        /// The callback and the string fields are raw 32-bit values, so the caller has to supply
        /// native addresses and not managed strings.
        /// </summary>
        public int lpfnMsgBoxCallback;
        public int dwLanguageId;
    }
}
