/*
 * Managed layouts of a font record and a pen record, declared sequential with 4-byte packing so
 * the interop marshaler lays fields out in the order written, with fixed-size arrays stored
 * inline.
 */
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Win
{
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct EXTLOGFONT
    {
        public LOGFONT elfLogFont;

        /// <summary>
        /// ByValArray with SizeConst embeds exactly 64 bytes in the record instead of a pointer to
        /// an array.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 64)]
        public byte[] elfFullName;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 64)]
        public byte[] elfStyle;
        public int elfVersion;          // ddk reserved field
        public int elfStyleSize;		// actual size of elfStyle array
        public int elfMatch;			// ddk reserved
        public int elfReserved;		// ditto
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
        public byte[] elfVendorId;		// ditto
        public int elfCulture;         // set of EFC_ enums
        public PANOSE elfPanose;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct EXTLOGPEN
    {
        public int elpPenStyle;
        public int elpWidth;
        public int elpBrushStyle;
        public int elpColor;
        public int elpHatch;
        public int elpNumEntries;
        /// <summary>
        /// Only one style entry is laid out inline; elpNumEntries gives the count.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 1)]
        public int[] elpStyleEntry;
    }
}
