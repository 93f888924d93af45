/*
 * Declares managed copies of Win32 shell, common-control, COM storage and security structures so
 * they can be passed to native calls through P/Invoke or COM interop. Each struct uses sequential
 * layout with an explicit pack size, so field order and the padding it implies set the native byte
 * offsets. Reordering or retyping a field shifts every later offset. Handles and pointers are
 * mostly declared as 32-bit int, and inline character buffers as fixed-length byte arrays. The
 * types share no state and need no call order; they only carry data filled by callers or by native
 * code.
 */
using System;
using CHARRANGE = olelib.CHARRANGE;
namespace Win
{
	#pragma warning disable 108


	#region Structures
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct SECURITY_ATTRIBUTES 
	{
		public int nLength;
		public int lpSecurityDescriptor;
		public BOOL bInheritHandle;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	[System.Runtime.InteropServices.ComConversionLoss()]
	public struct SECURITY_DESCRIPTOR 
	{
		public byte Revision;
		public byte Sbz1;
		public short Control;
		/// <summary>
		/// With Pack=4, Revision and Sbz1 take bytes 0 and 1 and Control takes bytes 2–3, so Owner
		/// lands at offset 4 and Group at 8 with no padding.
		/// </summary>
		public int Owner;
		public int Group;
		[System.Runtime.InteropServices.ComConversionLoss()]
		public IntPtr Sacl;
		[System.Runtime.InteropServices.ComConversionLoss()]
		public IntPtr Dacl;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct SELCHANGE 
	{
		public NMHDR NMHDR;
		public CHARRANGE chrg;
		public short seltyp;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct SHFILEINFO 
	{
		public int hicon;
		public int iIcon;
		public int dwAttributes;
		/// <summary>
		/// ByValArray embeds 260 bytes inline instead of a pointer, and the managed array is
		/// expected to hold SizeConst elements when it is marshaled to native code.
		/// </summary>
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=260)] 
		public byte[] szDisplayName;
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=80)] 
		public byte[] szTypeName;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct SHFILEOPSTRUCT 
	{
		public int hwnd;
		public int wFunc;
		public int pFrom;
		public int pTo;
		/// <summary>
		/// fFlags is 2 bytes, so Pack=4 inserts 2 padding bytes before fAnyOperationsAborted. That
		/// puts it at offset 20 and makes the struct 32 bytes.
		/// </summary>
		public short fFlags;
		public int fAnyOperationsAborted;
		public int hNameMappings;
		public int lpszProgressTitle;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=2)]
	public struct SHITEMID 
	{
		/// <summary>
		/// cb gives the byte count of this item ID. Only one byte of abID is marshaled, so any
		/// further bytes of the ID are not copied into the managed struct.
		/// </summary>
		public short cb;
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=1)] 
		public byte[] abID;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct SIZE 
	{
		public int cx;
		public int cy;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct SIZEL 
	{
		public int cx;
		public int cy;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct STATPROPSETSTG 
	{
		public UUID fmtid;
		public UUID clsid;
		public int grfFlags;
		/// <summary>
		/// Currency marshaling treats these 8 bytes as an OLE CY value, which is the raw 64-bit
		/// integer divided by 10000. A raw value of 10000 reads as 1.0m.
		/// </summary>
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public decimal mtime;
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public decimal ctime;
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public decimal atime;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct STATPROPSTG 
	{
		/// <summary>
		/// On the native side this is a pointer to a null-terminated UTF-16 string.
		/// </summary>
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)]
		public string lpwstrName;
		public int propid;
		public short vt;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct STATSTG 
	{
		public int pwcsName;
		public int type;
		/// <summary>
		/// Pack=4 places each 8-byte Currency field on a 4-byte boundary. pwcsName and type fill
		/// bytes 0–7, so cbSize starts at 8 and mtime at 16.
		/// </summary>
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public decimal cbSize;
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public decimal mtime;
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public decimal ctime;
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
		public decimal atime;
		public int grfMode;
		public int grfLocksSupported;
		public UUID clsid;
		public int grfStateBits;
		public int reserved;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct STRRET 
	{
		public ESTRRET uType;
		/// <summary>
		/// The 260-byte buffer is embedded inline after uType rather than referenced by pointer.
		/// </summary>
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=260)] 
		public byte[] cStr;
	}


	/// <summary>
	/// The explicit values fix the integer stored for each member, whatever the declaration order.
	/// </summary>
	public enum SYSKIND
	{
		SYS_WIN16 = 0,
		SYS_WIN32 = 1,
		SYS_MAC = 2,
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TBADDBITMAP 
	{
		public int hInst;
		public int nID;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TBBUTTON 
	{
		public int iBitmap;
		public int idCommand;
		public byte fsState;
		public byte fsStyle;
		/// <summary>
		/// Offsets with Pack=4 are iBitmap 0, idCommand 4, fsState 8, fsStyle 9, bReserved 10–11,
		/// dwData 12 and iString 16, for 20 bytes in total. bReserved occupies what would otherwise
		/// be padding.
		/// </summary>
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=2)] 
		public byte[] bReserved;
		public int dwData;
		public int iString;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TBREPLACEBITMAP 
	{
		public int hInstOld;
		public int nIDOld;
		public int hInstNew;
		public int nIDNew;
		public int nButtons;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TBSAVEPARAMS 
	{
		public int hkr;
		public int pszSubKey;
		public int pszValueName;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TEXTRANGE 
	{
		public CHARRANGE chrg;
		public int lpstrText;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TLIBATTR 
	{
		public UUID libguid;
		public int liblcid;
		public SYSKIND SYSKIND;
		public short wMajorVerNum;
		public short wMinorVerNum;
		public short wLibFlags;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TPMPARAMS 
	{
		/// <summary>
		/// Callers set cbSize to the struct's marshaled size, for example from Marshal.SizeOf,
		/// before passing it.
		/// </summary>
		public int cbSize;
		public RECT rcExclude;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TPRINTDLG 
	{
		public int lStructSize;
		public int hwndOwner;
		public int hDevMode;
		public int hDevNames;
		public int hDC;
		public int flags;
		/// <summary>
		/// The five shorts occupy offsets 24–33. Pack=4 then skips 2 bytes, so hInstance starts at
		/// 36 and the struct is 68 bytes overall.
		/// </summary>
		public short nFromPage;
		public short nToPage;
		public short nMinPage;
		public short nMaxPage;
		public short nCopies;
		public int hInstance;
		public int lCustData;
		public int lpfnPrintHook;
		public int lpfnSetupHook;
		public int lpPrintTemplateName;
		public int lpSetupTemplateName;
		public int hPrintTemplate;
		public int hSetupTemplate;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TRACKMOUSEEVENT 
	{
		/// <summary>
		/// cbSize holds the marshaled size, which is 16 bytes for these four ints.
		/// </summary>
		public int cbSize;
		public int dwFlags;
		public int hwndTrack;
		public int dwHoverTime;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=2)]
	public struct TTPOLYCURVE 
	{
		public short wType;
		public short cpfx;
		/// <summary>
		/// Only the first POINTFX is marshaled. cpfx counts the points in the native record, so the
		/// remaining points are not copied into the managed struct.
		/// </summary>
		[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=1)] 
		public POINTFX[] apfx;
	}


	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
	public struct TTPOLYGONHEADER 
	{
		/// <summary>
		/// cb is the byte size of the whole native polygon record, including the curve records that
		/// follow this header.
		/// </summary>
		public int cb;
		public int dwType;
		public POINTFX pfxStart;
	}
	#endregion Structures
}
