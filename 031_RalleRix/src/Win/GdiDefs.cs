using System;
using System.Runtime.InteropServices;
using CHARRANGE = olelib.CHARRANGE;

namespace Win
{
	/// <summary>
	/// Image-list creation flags. ILC_MASK can be OR-ed with one colour-depth value, and the depth
	/// values double as bits per pixel, for example ILC_COLOR24 = 0x18 = 24.
	/// </summary>
	public enum EILC 
	{
		ILC_COLOR       = 0x00000000,
		ILC_MASK        = 0x00000001,
		/// <summary>
		/// 0xFE covers the bits of every colour-depth value, so it cannot be combined with another
		/// depth.
		/// </summary>
		ILC_COLORDDB    = 0x000000FE,
		ILC_COLOR4      = 0x00000004,
		ILC_COLOR8      = 0x00000008,
		ILC_COLOR16     = 0x00000010,
		ILC_COLOR24     = 0x00000018,
		ILC_COLOR32     = 0x00000020
	}

	/// <summary>
	/// Image-list drawing flags. Several members share a bit: ILD_BLEND50, ILD_SELECTED,
	/// ILD_FOCUS and ILD_BLEND are all 4.
	/// </summary>
	public enum EILD 
	{
		ILD_NORMAL          = 0x00000000,
		ILD_TRANSPARENT     = 0x00000001,
		ILD_MASK            = 0x00000010,
		ILD_IMAGE           = 0x00000020,
		ILD_BLEND25         = 0x00000002,
		ILD_BLEND50         = 0x00000004,
		/// <summary>
		/// Covers bits 8 to 11, a field of four bits rather than one flag, so it must be masked and
		/// shifted instead of tested as a single bit.
		/// </summary>
		ILD_OVERLAYMASK     = 0x00000F00,
		ILD_SELECTED        = 0x00000004,
		ILD_FOCUS           = 0x00000004,
		ILD_BLEND           = 0x00000004
	}

	/// <summary>
	/// Bitmap identifiers. These are plain values, not flags, so they must not be OR-ed.
	/// </summary>
	public enum EIDB 
	{
		IDB_STD_SMALL_COLOR = 0,
		IDB_STD_LARGE_COLOR = 1,
		IDB_VIEW_SMALL_COLOR = 4,
		IDB_VIEW_LARGE_COLOR = 5,
		IDB_HIST_SMALL_COLOR = 8,
		IDB_HIST_LARGE_COLOR = 9
	}

	/// <summary>
	/// Find/replace dialog flags, meant to be OR-ed into one value.
	/// </summary>
	public enum EFindReplace 
	{
		FR_DOWN					= 0x00000001,
		FR_WHOLEWORD			= 0x00000002,
		FR_MATCHCASE			= 0x00000004,
		FR_FINDNEXT				= 0x00000008,
		FR_REPLACE				= 0x00000010,
		FR_REPLACEALL			= 0x00000020,
		FR_DIALOGTERM			= 0x00000040,
		FR_SHOWHELP				= 0x00000080,
		FR_ENABLEHOOK			= 0x00000100,
		FR_ENABLETEMPLATE		= 0x00000200,
		FR_NOUPDOWN				= 0x00000400,
		FR_NOMATCHCASE			= 0x00000800,
		FR_NOWHOLEWORD			= 0x00001000,
		FR_ENABLETEMPLATEHANDLE	= 0x00002000,
		FR_HIDEUPDOWN			= 0x00004000,
		FR_HIDEMATCHCASE		= 0x00008000,
		FR_HIDEWHOLEWORD		= 0x00010000
	}

	/// <summary>
	/// Font-type bits. BOLD, ITALIC and REGULAR sit in the second byte, away from the device-type
	/// bits in the high byte.
	/// </summary>
	public enum EFontType 
	{
		SIMULATED_FONTTYPE = 0x8000,
		PRINTER_FONTTYPE   = 0x4000,
		SCREEN_FONTTYPE    = 0x2000,
		BOLD_FONTTYPE      = 0x0100,
		ITALIC_FONTTYPE    = 0x0200,
		REGULAR_FONTTYPE   = 0x0400
	}

	#region Structures.

	/// <summary>
	/// Common header that starts every enhanced-metafile record. All record structs below begin
	/// with it, so a record can be read by its type first and then cast to its full layout.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMR  
	{    
		public Int32 iType;     // Record type EMR_XXX    
		/// <summary>
		/// nSize, not the managed struct size, gives the distance to the next record, because
		/// trailing data makes a record longer than its declared fields.
		/// </summary>
		public Int32 nSize;    
		// Record size in bytes. This may be greater  
		// than the sum of the members. 
	}

	/// <summary>
	/// Pack = 4 on every record struct keeps fields on 4-byte boundaries, matching the metafile
	/// stream, so layouts stay identical between 32-bit and 64-bit processes.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRANGLEARC  
	{    
		public EMR EMR; 
		public POINTL ptlCenter;    
		public Int32 nRadius;    
		public float eStartAngle;    
		public float eSweepAngle;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRARC  
	{    
		public EMR EMR;    
		public RECTL rclBox;    
		public POINTL ptlStart;    
		public POINTL ptlEnd;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRCREATEBRUSHINDIRECT  
	{    
		public EMR EMR;    
		public Int32 ihBrush;    
		public LOGBRUSH lb;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]   
	public struct EMRCREATECOLORSPACE  
	{    
		public EMR EMR;    
		/// <summary>
		/// Signed so that negative values can be carried, as the note below says.
		/// </summary>
		public Int32 ihCS;    
		// This is signed so negative numbers can be passed  
		public LOGCOLORSPACE lcs;  
	}

	/// <summary>
	/// offBmi and offBits count from the start of this record, and cbBmi and cbBits give the byte
	/// length of each block located there.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRCREATEDIBPATTERNBRUSHPT  
	{    
		public EMR EMR;    
		public Int32 ihBrush;    
		public Int32 iUsage;    
		public Int32 offBmi;    
		public Int32 cbBmi;    
		public Int32 offBits;    
		public Int32 cbBits;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRCREATEMONOBRUSH  
	{    
		public EMR EMR;    
		public Int32 ihBrush;    
		public Int32 iUsage;    
		public Int32 offBmi;    
		public Int32 cbBmi;    
		public Int32 offBits;    
		public Int32 cbBits;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRCREATEPALETTE  
	{    
		public EMR EMR;    
		public Int32 ihPal;    
		public LOGPALETTE lgpl;  
	}

	/// <summary>
	/// A copy of EMRCREATEPALETTE with LOGPALETTE256 in place of LOGPALETTE, for fixed-size palette
	/// marshalling.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRCREATEPALETTE256  
	{    
		public EMR EMR;    
		public Int32 ihPal;    
		public LOGPALETTE256 lgpl;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRCREATEPEN  
	{    
		public EMR EMR;    
		public Int32 ihPen;    
		public LOGPEN lopn;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRELLIPSE  
	{  
		public EMR EMR;  
		public RECTL rclBox;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMREOF  
	{    
		/// <summary>
		/// The palette entries, when present, sit between offPalEntries and nSizeLast, so nSizeLast
		/// has to be found from EMR.nSize rather than read from the struct.
		/// </summary>
		public EMR EMR;    
		public Int32 nPalEntries;    
		public Int32 offPalEntries;    
		public Int32 nSizeLast;    
		// Same as EMR.nSize. Must be the last DWORD of the record.  
		// The palette entries, if exist, precede this field.  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMREXCLUDECLIPRECT  
	{    
		public EMR EMR;    
		public RECTL rclClip;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMREXTCREATEFONTINDIRECT  
	{    
		public EMR EMR; 
		public Int32 ihFont;    
		public EXTLOGFONT elfw;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMREXTCREATEPEN  
	{    
		public EMR EMR;    
		public Int32 ihPen;    
		public Int32 offBmi;    
		public Int32 cbBmi;    
		// If cbBmi is non-zero, it specifies the number of bytes of   
		//   BITMAPINFOHEADER, RGBQUAD, etc. information contained in the   
		//   record beginning at offDIB. The header information should be a   
		//   packed DIB in that it will contain a BITMAPINFOHEADER followed 
		//   by the color table and no other data (i.e. the start of the 
		//   bitmap bits is given by cbBmi+offset+offDIB, where offset is 
		//   BITMAPINFOHEADER.biSize + (packed color table).    
		// Additional data may reside beyond offBits+cbBits, but is not used for rendering.    
		public Int32 offBits;    
		/// <summary>
		/// The bitmap bits and the header described above lie past the end of this struct and must
		/// be read at their offsets.
		/// </summary>
		public Int32 cbBits;    
		// Like cbBmi, if cbBits is non-zero, it specifies the number of bytes   
		//   of image bits contained in the record beginning at offBits. 
		//   cbBits should be equal to the "size" field of the BITMAPINFOHEADER 
		//   data, if it is present, or alternatively, the size of the image 
		//   bits based on the number of scanlines and the scanline size 
		//   calculated from the bits-per-pixel data contained in the 
		//   BITMAPINFOHEADER. The bitmap header information, as specified by 
		//   cbBmi, is assumed to precede the image bits 
		//   (i.e. cbBmi should be non-zero in this case).    
		// Additional data may reside beyond offBits+cbBits, but is not used for rendering.    
		public EXTLOGPEN elp;  
		// Variable length array. Note that for most of   
		// the pen styles this will have only one element. 
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMREXTFLOODFILL  
	{    
		public EMR EMR;    
		public POINTL ptlStart;    
		public Int32 crColor;    
		public Int32 iMode;  
	}

	/// <summary>
	/// The one-element array stands in for variable-length data whose true length is cbRgnData.
	/// Marshalling this struct copies only the first byte, so the rest must be read from the raw
	/// record.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMREXTSELECTCLIPRGN  
	{    
		public EMR EMR;    
		public Int32 cbRgnData;    
		public Int32 iMode;    
		// Same as in EMRSELECTCLIPPATH, but needs   
		// RGNMODE enumeration for mode of EMREXTSELECTCLIPRGN 
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public byte[] RGNDATA;    // Now taken care of by cbRgnData
	}

	/// <summary>
	/// The string and the spacing array are not inline. They are located through EMRTEXT.offString
	/// and offDx, counted from the start of this record.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMREXTTEXTOUTA  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 iGraphicsMode;    
		public float exScale;    
		public float eyScale;    
		public EMRTEXT EMRTEXT;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRFILLPATH  
	{    
		public EMR EMR;   
		public RECTL rclBounds;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRFILLRGN  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 cbRgnData;    
		public Int32 ihBrush;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public byte[] RGNDATA;  // Now taken care of by cbRgnData
	}

	/// <summary>
	/// Not a drawing record, so it carries no EMR header. cbData and offData locate the data that
	/// follows it.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRFORMAT  
	{    
		public Int32 dSignature;    
		// Format signature.  For ENHMETA_SIGNATURE, use ENCOLOR_FORMAT.   
		// For ENHMETAFORMAT, use ENHMETA_SIGNATURE.  
		public Int32 nVersion;    
		// Format version. This is 0x00001000 for all EMF files  
		public Int32 cbData;    
		// The size of the data sent  
		public Int32 offData;    
		// Offset to beginning of the data  
		// The data appears after this record.    
		// Currently for ENHMETA_SIGNATURE it is a   
		// ENHMETAHEADER and for ENCOLOR_SIGNATURE it is a LOGCOLORSPACE  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRFRAMERGN  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 cbRgnData;    
		public Int32 ihBrush;    
		public SIZEL szlStroke;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public byte[] RGNDATA;  // Now taken care of by cbRgnData
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRGDICOMMENT  
	{    
		public EMR EMR;    
		public Int32 cbData;    
		// Varying length array.  The contents are what the   
		// user specifies with the GdiComment() call.  For ENHMETA_SIGNATURE  
		// the first few bytes hold a GDICOMMENT_IDENTIFIER and then the data.  
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public byte[] Data;
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRINVERTRGN  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 cbRgnData;   
		// Now taken care of by cbRgnData
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public byte[] RGNDATA;  
	} 

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRLINETO  
	{    
		public EMR EMR;    
		public POINTL ptl; 
	}
    
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRMODIFYWORLDTRANSFORM  
	{    
		public EMR EMR;    
		public XFORM XFORM;    
		public Int32 iMode;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMROFFSETCLIPRGN  
	{    
		public EMR EMR;    
		public POINTL ptlOffset;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRPOLYDRAW  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 cptl;    
		/// <summary>
		/// Both arrays are variable length, so the managed layout ends after the first element of
		/// each. abTypes really begins after cptl points, so it must be located by hand.
		/// </summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public POINTL[] aptl;  // Now taken care of by cptl   
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public byte[] abTypes;	// ditto    
	}

	/*
 * Points structure for poly records  
 */
 

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRPOLYDRAW16  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 cpts;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public POINTS[] apts;		// Now taken care of by cpts
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public byte[] abTypes;	    // ditto.
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRPOLYLINE  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 cptl;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public POINTL[] aptl;       // Now taken care of by cptl
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRPOLYLINE16  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 cpts;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public POINTS[] apts;   // Now taken care of by cpts
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRPOLYPOLYLINE  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		/// <summary>
		/// The counts come before both arrays. aptl begins after nPolys Int32 values, for example 3
		/// polys put aptl 12 bytes after aPolyCounts.
		/// </summary>
		public Int32 nPolys;    
		// note that cptl now precedes aPolyCounts  
		public Int32 cptl;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public Int32[] aPolyCounts;  // Now taken care by nPolys    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public POINTL[] aptl;        // Now taken care by cptl
	} 

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRPOLYPOLYLINE16  
	{    
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 nPolys;    
		// note that cpts now precedes aPolyCounts  
		public Int32 cpts;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public Int32[] aPolyCounts;   // Now taken care by nPolys    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public POINTS[] apts;         // Now taken care by cpts
	}

	/// <summary>
	/// Each EMRTEXT holds offsets from the start of this record, so only the first string is
	/// reachable through the declared layout.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRPOLYTEXTOUT  
	{  
		public EMR EMR;    
		public RECTL rclBounds;    
		public Int32 iGraphicsMode;    
		public float exScale;    
		public float eyScale;    
		public Int32 cStrings;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public EMRTEXT[] aemrtext;	// Now taken care by cStrings.
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRRESTOREDC  
	{    
		public EMR EMR;    
		public Int32 iRelative;    
		// Specifies a relative instance  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRRESIZEPALETTE  
	{    
		public EMR EMR;    
		public Int32 ihPal;    
		public Int32 cEntries;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRROUNDRECT  
	{    
		public EMR EMR;    
		public RECTL rclBox;    
		public SIZEL szlCorner;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSCALEVIEWPORTEXTEX  
	{    
		public EMR EMR;    
		public Int32 xNum;    
		public Int32 xDenom;    
		public Int32 yNum;    
		public Int32 yDenom;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSELECTCLIPPATH  
	{    
		public EMR EMR;    
		public Int32 iMode;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSELECTCOLORSPACE  
	{    
		public EMR EMR;    
		public Int32 ihCS;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSELECTOBJECT  
	{    
		public EMR EMR;    
		public Int32 ihObject;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSELECTPALETTE  
	{    
		public EMR EMR;    
		public Int32 ihPal;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETARCDIRECTION  
	{    
		public EMR EMR;    
		public Int32 iArcDirection;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETCOLORADJUSTMENT  
	{    
		public EMR EMR;      
		public COLORADJUSTMENT COLORADJUSTMENT;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETMAPPERFLAGS  
	{    
		public EMR EMR;    
		public Int32 dwFlags;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETMITERLIMIT  
	{    
		public EMR EMR;    
		public float eMiterLimit;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETPALETTEENTRIES  
	{    
		public EMR EMR;    
		public Int32 ihPal;    
		public Int32 iStart;    
		public Int32 cEntries;    
		[MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
		public PALETTEENTRY[] aPalEntries;	// Now taken care of by cEntries
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETPIXELV  
	{    
		public EMR EMR;    
		public POINTL ptlPixel;    
		public Int32 crColor;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETTEXTCOLOR  
	{    
		public EMR EMR;    
		public Int32 crColor;  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETVIEWPORTEXTEX  
	{    
		public EMR EMR;    
		public SIZEL szlExtent;    
		// XExt (horiz), YExt (vert), in device units  
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRSETVIEWPORTORGEX  
	{    
		public EMR EMR;    
		public POINTL ptlOrigin; 
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]   
	public struct EMRSETWORLDTRANSFORM  
	{    
		public EMR EMR;    
		public XFORM XFORM;  
	}

	/// <summary>
	/// Not a record on its own. It is embedded in the text records, and its offsets are counted
	/// from the start of the enclosing record.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct EMRTEXT  
	{    
		public POINTL ptlReference;    
		public Int32 nChars;    
		public Int32 offString;    
		// Offset to the string  
		public Int32 fOptions;    
		public RECTL rcl;    
		public Int32 offDx;    
		// Offset to the inter-character spacing array.    
		// This is always given.  
	}  

	/// <summary>
	/// Rich-edit notification payloads. Each starts with NMHDR so the notification code can be read
	/// before the full struct is chosen.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct ENCORRECTTEXT
	{		
		public NMHDR				NMHDR ;
		public CHARRANGE			chrg ;
		/// <summary>
		/// Int16 leaves 2 bytes of trailing padding under Pack = 4.
		/// </summary>
		public Int16				seltyp ;
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto, Pack = 4)]  
	public struct ENDROPFILES
	{
		public NMHDR		NMHDR ;
		/// <summary>
		/// Int32 holds only 32 bits of a handle, so in a 64-bit process the field is too narrow and
		/// the following offsets shift.
		/// </summary>
		public Int32		hDrop ;
		public Int32		cp ;
		public Int32		fProtected;
	}
	
	/// <summary>
	/// A generic view of any record. dParm marshals only one element, and the real parameter count
	/// is (nSize - 8) / 4.
	/// </summary>
	[ StructLayout( LayoutKind.Sequential, CharSet=CharSet.Auto, Pack=4 ) ]
	public struct ENHMETARECORD
	{
		public int		iType ;
		public int		nSize ;
		[ MarshalAs( UnmanagedType.ByValArray, SizeConst=1 ) ]
		public int[]	dParm ;		// Now taken care of by nSize
	}
	
	[ StructLayout( LayoutKind.Sequential, CharSet=CharSet.Auto, Pack=4 ) ]
	public struct ENLINK
	{
		public NMHDR		NMHDR ;
		/// <summary>
		/// Msg, wParam and lParam are Int32 here, so this layout only matches a 32-bit process.
		/// </summary>
		public Int32		Msg ;
		public Int32		wParam ;
		public Int32		lParam ;
		public CHARRANGE	chrg ;
	}
	
	[ StructLayout( LayoutKind.Sequential, CharSet=CharSet.Auto, Pack=4 ) ]
	public struct ENOLEOPFAILED
	{
		public NMHDR	NMHDR ;
		public Int32	iob ;
		public Int32	lOper ;
		/// <summary>
		/// The HRESULT is carried as a plain Int32. The attribute does not change its size.
		/// </summary>
		[MarshalAs (UnmanagedType.Error)]
		public Int32	hr ;
	}

	[ StructLayout( LayoutKind.Sequential, CharSet=CharSet.Auto, Pack=4 ) ]
	public struct ENPROTECTED
	{
		public NMHDR		NMHDR ;	
		public Int32		Msg ;
		public Int32		wParam ;
		public Int32		lParam ;
		public CHARRANGE	chrg ;
	}
	
	[ StructLayout( LayoutKind.Sequential, CharSet=CharSet.Auto, Pack=4 ) ]
	public struct ENSAVECLIPBOARD
	{
		public NMHDR		NMHDR ;
		public Int32		cObjectCount ;
		public Int32		cch ;
	}
	
	/// <summary>
	/// The names are raw byte buffers of fixed length (64 and 32) and must be decoded with the
	/// character set that matches the LOGFONT used.
	/// </summary>
	[ StructLayout( LayoutKind.Sequential, CharSet = CharSet.Auto, Pack=4 ) ]
	public struct ENUMLOGFONT
	{
		public LOGFONT			elfLogFont ;
		[ MarshalAs( UnmanagedType.ByValArray, SizeConst=64 )]
		public byte[]			elfFullName ;
		[ MarshalAs( UnmanagedType.ByValArray, SizeConst=32 )]
		public byte[]			elfStyle ;
	}
	
	[ StructLayout( LayoutKind.Sequential, CharSet = CharSet.Auto, Pack=4 ) ]
	public struct ENUMLOGFONTEX
	{
		public LOGFONT			elfLogFont ;
		[ MarshalAs( UnmanagedType.ByValArray, SizeConst=64 )]
		public  byte[]			elfFullName ;
		[ MarshalAs( UnmanagedType.ByValArray, SizeConst=32 )]
		public  byte[]			elfStyle ;
		[ MarshalAs( UnmanagedType.ByValArray, SizeConst=32 )]
		public  byte[]			elfScript ;
	}

	/// <summary>
	/// Pairs a type description with its IDL flags, and both are embedded by value.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet=CharSet.Auto, Pack=4)]
	public struct ELEMDESC
	{
		public TYPEDESC tdesc ;
		public IDLDESC IDLDESC ;
	}
	#endregion
}
