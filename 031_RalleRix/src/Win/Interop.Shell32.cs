/*
 * Declares managed mirrors of Win32 shell, common-dialog, rich-edit, GDI and OLE Automation flag
 * sets and structures so they can be passed to native calls. The structs use sequential layout
 * with explicit packing so their fields line up byte for byte with the native definitions. Handles
 * and string pointers are held as plain ints, and the caller fills them in. Variable-length arrays
 * are exposed as IntPtr or fixed-size arrays.
 */
using System;
using System.CodeDom.Compiler;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security.Permissions;
using System.Security.Principal;
using System.Windows.Forms;
using CHARRANGE = olelib.CHARRANGE;
namespace Win
{
	/// <summary>
	/// Bit flags marking which FILEDESCRIPTOR fields are valid, combined with OR; for example,
	/// FD_ATTRIBUTES | FD_FILESIZE gives 68.
	/// </summary>
	public enum FD_FLAGS
	{
		FD_CLSID = 1,
		FD_SIZEPOINT = 2,
		FD_ATTRIBUTES = 4,
		FD_CREATETIME = 8,
		FD_ACCESSTIME = 16,
		FD_WRITESTIME = 32,
		FD_FILESIZE = 64,
		FD_LINKUI = 32768
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FILEDESCRIPTOR
	{
		public int dwFlags;

		public UUID clsid;

		public SIZEL SIZEL;

		public POINTL POINTL;

		public int dwFileAttributes;

		/// <summary>
		/// Currency marshaling treats the eight bytes as a 64-bit integer scaled by 10,000, so this
		/// decimal holds the raw time value divided by 10,000.
		/// </summary>
		[MarshalAs(UnmanagedType.Currency)]
		public decimal ftCreationTime;

		[MarshalAs(UnmanagedType.Currency)]
		public decimal ftLastAccessTime;

		[MarshalAs(UnmanagedType.Currency)]
		public decimal ftLastWriteTime;

		/// <summary>
		/// The full size is high * 2^32 plus low read as unsigned; for example, high 1 and low 0
		/// give 4,294,967,296 bytes.
		/// </summary>
		public int nFileSizeHigh;

		public int nFileSizeLow;

		/// <summary>
		/// 260 single bytes hold the name as a null-terminated ANSI string.
		/// </summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 260)]
		public byte[] cFileName;
	}
	/// <summary>
	/// Same layout as FILEDESCRIPTOR, but the times keep their raw bytes as FILETIME pairs instead
	/// of scaled decimals.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FILEDESCRIPTORO
	{
		public int dwFlags;

		public UUID clsid;

		public SIZEL SIZEL;

		public POINTL POINTL;

		public int dwFileAttributes;

		public FILETIME ftCreationTime;

		public FILETIME ftLastAccessTime;

		public FILETIME ftLastWriteTime;

		public int nFileSizeHigh;

		public int nFileSizeLow;

		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 260)]
		public byte[] cFileName;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FILEGROUPDESCRIPTOR
	{
		public int cItems;

		/// <summary>
		/// SizeConst = 1 marshals only the first descriptor; entries past index 0 up to cItems must
		/// be read from the native memory directly.
		/// </summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 1)]
		public FILEDESCRIPTOR[] fgd;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FILETIME
	{
		/// <summary>
		/// Joined as ((long)high &lt;&lt; 32) | (uint)low, this gives a count of 100-nanosecond
		/// intervals.
		/// </summary>
		public int dwLowDateTime;
		public int dwHighDateTime;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FINDREPLACE
	{
		/// <summary>
		/// Must be set to the marshaled size of this struct before it is passed to the dialog.
		/// </summary>
		public int lStructSize;
		public int hwndOwner;
		public int hInstance;
		public int dwFlags;
		public int lpstrFindWhat;
		public int lpstrReplaceWith;
		public short wFindWhatLen;
		public short wReplaceWithLen;
		public int lCustData;
		public int lpfnHook;
		public int lpTemplateName;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FINDTEXT
	{
		public CHARRANGE chrg;
		public int lpstrText;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FINDTEXTEX
	{
		public CHARRANGE chrg;
		public int lpstrText;
		/// <summary>
		/// Receives the range of the matched text.
		/// </summary>
		public CHARRANGE chrgText;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 2)]
	public struct FIXED
	{
		/// <summary>
		/// A 16.16 fixed-point number whose value is value + fract / 65536; for example, value 1
		/// and fract 32768 give 1.5.
		/// </summary>
		public short fract;
		public short value;
	}
	public enum FOLDERFLAGS
	{
		FWF_AUTOARRANGE = 1,
		FWF_ABBREVIATEDNAMES = 2,
		FWF_SNAPTOGRID = 4,
		FWF_OWNERDATA = 8,
		FWF_BESTFITWINDOW = 16,
		FWF_DESKTOP = 32,
		FWF_SINGLESEL = 64,
		FWF_NOSUBFOLDERS = 128,
		FWF_TRANSPARENT = 256,
		FWF_NOCLIENTEDGE = 512,
		FWF_NOSCROLL = 1024,
		FWF_ALIGNLEFT = 2048,
		FWF_SINGLECLICKACTIVATE = 32768
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FOLDERSETTINGS
	{
		public int ViewMode;
		public int fFlags;
	}
	public enum FOLDERVIEWMODE
	{
		/// <summary>
		/// Numbering starts at 1, so the later members are 2, 3 and 4.
		/// </summary>
		FVM_ICON = 1,
		FVM_SMALLICON,
		FVM_LIST,
		FVM_DETAILS
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FONTDESC
	{
		public int cbSizeofstruct;
		public int lpstrName;

		[MarshalAs(UnmanagedType.Currency)]
		public decimal cySize;
		public short sWeight;
		public short sCharset;
		public int fItalic;
		public int fUnderline;
		public int fStrikethrough;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FONTSIGNATURE
	{
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public int[] fsUsb;

		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 2)]
		public int[] fsCsb;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FORMATRANGE
	{
		public int hDC;
		public int hdcTarget;
		public RECT rc;
		public RECT rcPage;
		public CHARRANGE chrg;
	}
	public enum FUNCKIND
	{
		FUNC_VIRTUAL,
		FUNC_PUREVIRTUAL,
		FUNC_NONVIRTUAL,
		FUNC_STATIC,
		FUNC_DISPATCH
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4), ComConversionLoss]
	public struct FUNCDESC
	{
		public int memid;

		[ComConversionLoss]
		public IntPtr lprgscode;

		[ComConversionLoss]
		public IntPtr lprgelemdescParam;

		public FUNCKIND FUNCKIND;

		public INVOKEKIND invkind;

		public CALLCONV CALLCONV;

		public short cParams;

		public short cParamsOpt;

		public short oVft;

		public short cScodes;

		public ELEMDESC elemdescFunc;

		public short wFuncFlags;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct FVSHOWINFO
	{
		public int cbSize;
		public int hwndOwner;
		public ESW iShow;
		public int dwFlags;
		public RECT RECT;

		[MarshalAs(UnmanagedType.IUnknown)]
		public object punkRel;

		/// <summary>
		/// 260 16-bit units hold a UTF-16 path.
		/// </summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 260)]
		public short[] strNewFile;
	}
	[StructLayout(LayoutKind.Sequential, Pack = 4), ComConversionLoss]
	public struct GCP_RESULTS
	{
		public int lStructSize;

		/// <summary>
		/// LPStr marshals these strings as null-terminated ANSI text.
		/// </summary>
		[MarshalAs(UnmanagedType.LPStr)]
		public string lpOutString;

		[ComConversionLoss]
		public IntPtr lpOrder;

		[ComConversionLoss]
		public IntPtr lpDx;

		[ComConversionLoss]
		public IntPtr lpCaretPos;

		[MarshalAs(UnmanagedType.LPStr)]
		public string lpClass;

		[MarshalAs(UnmanagedType.LPStr)]
		public string lpGlyphs;
		public int nGlyphs;
		public int nMaxFit;
	}
}
