/*
 * Win32 and OLE interop definitions for platform-invoke calls. Four abstract classes (Network,
 * ObjBase, OleAuto, Registry) hold only constants, and the structs and enums mirror native memory
 * layouts. Nothing here runs; the behavior that matters is how the marshaler lays out each struct,
 * which StructLayout Pack and MarshalAs settings control. Some structs nest NMHDR, RECT or FIXED,
 * so their marshaled size depends on those types.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
	// Constants:
	#pragma warning disable 0169
	[Guid("64674050-3A82-101B-8181-00AA003743D3")]
	public abstract class Network {
		/// <summary>
		/// WN_SUCCESS and WN_NO_ERROR share the value 0. Either one can be compared against a
		/// result, but they cannot both appear as case labels in one switch.
		/// </summary>
		public const int WN_SUCCESS = 0;
		public const int WN_NO_ERROR = 0;
		public const int WN_NOT_SUPPORTED = 50;
		public const int WN_CANCEL = 1223;
		public const int WN_CONTINUE = 1237;
		/// <summary>
		/// WN_NET_ERROR and WN_WINDOWS_ERROR are both 59, so a returned code cannot tell them
		/// apart. A switch listing both would not compile.
		/// </summary>
		public const int WN_NET_ERROR = 59;
		public const int WN_MORE_DATA = 234;
		public const int WN_BAD_POINTER = 487;
		public const int WN_BAD_VALUE = 87;
		public const int WN_BAD_PASSWORD = 86;
		public const int WN_BAD_USER = 2202;
		public const int WN_ACCESS_DENIED = 5;
		public const int WN_FUNCTION_BUSY = 142;
		public const int WN_WINDOWS_ERROR = 59;
		public const int WN_OUT_OF_MEMORY = 8;
		public const int WN_NO_NETWORK = 1222;
		public const int WN_EXTENDED_ERROR = 1208;
		public const int WN_BAD_LEVEL = 124;
		public const int WN_BAD_HANDLE = 6;
		public const int WN_NOT_INITIALIZING = 1247;
		public const int WN_NO_MORE_DEVICES = 1248;
		public const int WN_NOT_CONNECTED = 2250;
		public const int WN_OPEN_FILES = 2401;
		public const int WN_DEVICE_IN_USE = 2404;
		public const int WN_BAD_NETNAME = 67;
		public const int WN_BAD_LOCALNAME = 1200;
		public const int WN_ALREADY_CONNECTED = 85;
		public const int WN_DEVICE_ERROR = 31;
		public const int WN_CONNECTION_CLOSED = 1201;
		public const int WN_NO_NET_OR_BAD_PATH = 1203;
		public const int WN_CANNOT_OPEN_PROFILE = 1205;
		public const int WN_BAD_PROVIDER = 1204;
		public const int WN_BAD_PROFILE = 1206;
		public const int WN_BAD_DEV_TYPE = 66;
		public const int WN_DEVICE_ALREADY_REMEMBERED = 1202;
		public const int WN_NO_MORE_ENTRIES = 259;
		public const int WN_NOT_CONTAINER = 1207;
		public const int WN_NOT_AUTHENTICATED = 1244;
		public const int WN_NOT_LOGGED_ON = 1245;
		public const int WN_NOT_VALIDATED = 1311;
		public const int RESOURCETYPE_ANY = 0;
		public const int RESOURCETYPE_DISK = 0x1;
		public const int RESOURCETYPE_PRINT = 0x2;
		public const int RESOURCETYPE_RESERVED = 0x8;
		/// <summary>
		/// The unchecked cast is required because 0xFFFFFFFF is above int.MaxValue. The stored
		/// value is -1.
		/// </summary>
		public const int RESOURCETYPE_UNKNOWN = unchecked((int)0xFFFFFFFF);
		public const int RESOURCE_CONNECTED = 0x00000001;
		public const int RESOURCE_GLOBALNET = 0x00000002;
		public const int RESOURCE_REMEMBERED = 0x00000003;
		public const int RESOURCE_RECENT = 0x00000004;
		public const int RESOURCE_CONTEXT = 0x00000005;
		public const int RESOURCEUSAGE_CONNECTABLE = 0x00000001;
		public const int RESOURCEUSAGE_CONTAINER = 0x00000002;
		public const int RESOURCEUSAGE_NOLOCALDEVICE = 0x00000004;
		public const int RESOURCEUSAGE_SIBLING = 0x00000008;
		/// <summary>
		/// RESOURCEUSAGE_ALL is 0x1 | 0x2 = 3, so testing (usage &amp; RESOURCEUSAGE_ALL) != 0
		/// matches either bit.
		/// </summary>
		public const int RESOURCEUSAGE_ALL = (RESOURCEUSAGE_CONNECTABLE | RESOURCEUSAGE_CONTAINER );
		/// <summary>
		/// 0x80000000 cast unchecked becomes int.MinValue, the sign bit. A mask test against it
		/// works, but a signed comparison such as usage &lt; 0 also detects it.
		/// </summary>
		public const int RESOURCEUSAGE_RESERVED = unchecked((int)0x80000000);
		public const int RESOURCEDISPLAYTYPE_GENERIC = 0x00000000;
		public const int RESOURCEDISPLAYTYPE_DOMAIN = 0x00000001;
		public const int RESOURCEDISPLAYTYPE_SERVER = 0x00000002;
		public const int RESOURCEDISPLAYTYPE_SHARE = 0x00000003;
		public const int RESOURCEDISPLAYTYPE_FILE = 0x00000004;
		public const int RESOURCEDISPLAYTYPE_GROUP = 0x00000005;
		public const int RESOURCEDISPLAYTYPE_NETWORK = 0x00000006;
		public const int RESOURCEDISPLAYTYPE_ROOT = 0x00000007;
		public const int RESOURCEDISPLAYTYPE_SHAREADMIN = 0x00000008;
		public const int RESOURCEDISPLAYTYPE_DIRECTORY = 0x00000009;
		public const int RESOURCEDISPLAYTYPE_TREE = 0x0000000A;
		public const int NETPROPERTY_PERSISTENT = 1;
		/// <summary>
		/// The CONNECT_ values are single bits meant to be ORed. For example,
		/// CONNECT_UPDATE_PROFILE | CONNECT_INTERACTIVE gives 0x9.
		/// </summary>
		public const int CONNECT_UPDATE_PROFILE = 0x00000001;
		public const int CONNECT_UPDATE_RECENT = 0x00000002;
		public const int CONNECT_TEMPORARY = 0x00000004;
		public const int CONNECT_INTERACTIVE = 0x00000008;
		public const int CONNECT_PROMPT = 0x00000010;
		public const int CONNECT_NEED_DRIVE = 0x00000020;
		public const int CONNECT_REFCOUNT = 0x00000040;
		public const int CONNECT_REDIRECT = 0x00000080;
		public const int CONNECT_LOCALDRIVE = 0x00000100;
		public const int CONNECT_CURRENT_MEDIA = 0x00000200;
		public const int CONNDLG_RO_PATH = 0x00000001; /* Resource path should be Read-Only */
		public const int CONNDLG_CONN_POINT = 0x00000002; /* Allow selection of connection-points, not shares */
		public const int CONNDLG_USE_MRU = 0x00000004; /* Use the MRU list for the combo-box. */
		public const int CONNDLG_HIDE_BOX = 0x00000008; /* Hide the "Make this connection persistent" check-box */
		public const int CONNDLG_PERSIST = 0x00000010; /* "Make this connection persistent" check-box must be initially checked */
		public const int CONNDLG_NOT_PERSIST = 0x00000020; /* "Make this connection persistent" check-box must be initially cleared */
		public const int DISC_UPDATE_PROFILE = 0x00000001;
		public const int DISC_NO_FORCE = 0x00000040;
		/// <summary>
		/// These level numbers, 1 and 2, are passed as plain values, not bit flags.
		/// </summary>
		public const int UNIVERSAL_NAME_INFO_LEVEL = 0x00000001;
		public const int REMOTE_NAME_INFO_LEVEL = 0x00000002;
		/// <summary>
		/// The WNFMT_, RP_ and PP_ constants are typed short. They widen implicitly to int, but
		/// assigning an int to them needs a cast.
		/// </summary>
		public const short WNFMT_MULTILINE = 0x01;
		public const short WNFMT_ABBREVIATED = 0x02;
		public const short WNFMT_INENUM = 0x0010;
		public const short WNFMT_CONNECTION = 0x0020;
		public const int NETINFO_DLL16 = 0x00000001;
		public const int NETINFO_DISKRED = 0x00000004;          /* Provider requires disk redirections */
		public const int NETINFO_PRINTERRED = 0x00000008;       /* Provider requires printer redirections */
		public const short RP_LOGON = 0x01;                     /* Network logon         */
		public const short RP_INIFILE = 0x02;                   /* Win 3.1 INI file      */
		public const short PP_DISPLAYERRORS = 0x01;             /* Put up error messages */
		public const int WNCON_FORNETCARD = 0x00000001;
		public const int WNCON_NOTROUTED = 0x00000002;
		public const int WNCON_SLOWLINK = 0x00000004;
		public const int WNCON_DYNAMIC = 0x00000008;
	}
	#pragma warning restore 0169

	// Structures:
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	[global::System.Runtime.InteropServices.ComConversionLoss]
	public struct OBJECTPOSITIONS {
		/// <summary>
		/// Sequential layout with Pack = 4 keeps the NMHDR header first, then the count, then the
		/// pointer.
		/// </summary>
		public NMHDR NMHDR;
		public int cObjectCount; // Number of objects
 		/// <summary>
 		/// pcpPositions stays a raw IntPtr, so the marshaler copies none of the data it points to.
 		/// The caller reads that memory itself, for instance through the Marshal class.
 		/// </summary>
 		[ComConversionLoss( )]
 		public IntPtr pcpPositions; // Object position information
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct OCPFIPARAMS {
		/// <summary>
		/// All eleven fields are 4-byte ints, so the marshaled size is 44 bytes. Caption, object
		/// and page fields here hold raw addresses rather than marshaled strings or arrays.
		/// </summary>
		public int cbStructSize;   // Structure size
		public int hwndOwner;      // Dialog owner
		public int x;              // Dialog X position
		public int y;              // Dialog Y position
		public int lpszCaption;    // Caption for the dialog. If null, it is not shown.
		public int cObjects;       // Number of objects
		public int lplpUnk;        // Pointer to an array of IUnknown pointers. The number of pointers must match cObjects.
		public int cPages;         // Number of property pages in lpPages
		public int lpPages;        // Array of property page object uuids
		public int lcid;           // Lcale Id to use
		public int dispidInitialProperty; // Property ID of the property to select initially
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	[global::System.Runtime.InteropServices.ComConversionLoss]
	public struct OFNOTIFY {
		public NMHDR hdr;
		[ComConversionLoss( )]
		public IntPtr lpOFN;
		/// <summary>
		/// lpOFN is marshaled as a pointer-sized IntPtr while pszFile is a fixed 4-byte int, so the
		/// two fields differ in width on a 64-bit process.
		/// </summary>
		public int pszFile;
	}

	/// <summary>
	/// Pack = 2 adds no padding: 1 + 1 + 2 + 2 + 2 bytes = 8, plus the 128-byte path array, gives
	/// 136 bytes.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 2)]
	public struct OFSTRUCT {
		public byte cBytes;
		public byte fFixedDisk;
		public short nErrCode;
		public short reserved1;
		public short reserved2;
		/// <summary>
		/// ByValArray copies the bytes inline. The array must have exactly 128 elements when the
		/// struct is marshaled to native memory.
		/// </summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 128)]
		public byte[] szPathName;
	}

	/// <summary>
	/// The members take the implicit values 0, 1 and 2 in declaration order. Reordering them
	/// changes the numbers sent across interop.
	/// </summary>
	public enum OLE_TRISTATE {
		triUnchecked,
		triChecked,
		triGray,
	}

	/// <summary>
	/// The marshaled size comes to 76 bytes: fourteen ints (56), two shorts (4) and four more ints
	/// (16).
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct OPENFILENAME {
		
		public int lStructSize;
		public int hwndOwner;
		public int hInstance;
		public int lpstrFilter;
		public int lpstrCustomFilter;
		public int nMaxCustFilter;
		public int nFilterIndex;
		public int lpstrFile;
		public int nMaxFile;
		public int lpstrFileTitle;
		public int nMaxFileTitle;
		public int lpstrInitialDir;
		public int lpstrTitle;
		public int flags;
		/// <summary>
		/// The two shorts fill exactly one 4-byte slot, so lpstrDefExt stays 4-byte aligned without
		/// padding.
		/// </summary>
		public short nFileOffset;
		public short nFileExtension;
		public int lpstrDefExt;
		public int lCustData;
		public int lpfnHook;
		public int lpTemplateName;
	}

	/// <summary>
	/// Five ints give a 20-byte layout.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct OVERLAPPED {
		public int Internal;
		public int InternalHigh;
		public int Offset;
		public int OffsetHigh;
		public int hEvent;
	}

	// Constants:
	#pragma warning disable 0169
	[Guid("64674066-3A82-101B-8181-00AA003743D3")]
	public abstract class ObjBase {
		/// <summary>
		/// Like the other constant classes, ObjBase is abstract, so it cannot be instantiated. Its
		/// members are read as ObjBase.NAME.
		/// </summary>
		public const int MARSHALINTERFACE_MIN = 500;
		public const int CWCSTORAGENAME = 32;
		public const int ASYNC_MODE_COMPATIBILITY = 1;
		public const int ASYNC_MODE_DEFAULT = 0;
		public const int STGTY_REPEAT = 0x00000100;
		/// <summary>
		/// The unchecked cast stores 0xFFFFFFFF as -1.
		/// </summary>
		public const int STG_TOEND = unchecked((int)0xFFFFFFFF);
		public const int STG_LAYOUT_SEQUENTIAL = 0;
		public const int STG_LAYOUT_INTERLEAVED = 1;
	}
	#pragma warning restore 0169

	#pragma warning disable 0169
	[Guid("6467404A-3A82-101B-8181-00AA003743D3")]
	public abstract class OleAuto {
		public const short STDOLE_MAJORVERNUM = 0x1;
		public const short STDOLE_MINORVERNUM = 0x0;
		public const short STDOLE_LCID = 0x0000;
		public const int ID_DEFAULTINST = -2;
		public const int IDLFLAG_NONE = 0;
		/// <summary>
		/// The IDLFLAG_ values are distinct bits. IDLFLAG_FIN | IDLFLAG_FOUT = 3 marks a parameter
		/// as both in and out.
		/// </summary>
		public const int IDLFLAG_FIN = 0x1;
		public const int IDLFLAG_FOUT = 0x2;
		public const int IDLFLAG_FLCID = 0x4;
		public const int IDLFLAG_FRETVAL = 0x8;
		/// <summary>
		/// The DISPATCH_ values are powers of two, so they can be combined. DISPATCH_METHOD |
		/// DISPATCH_PROPERTYGET = 3.
		/// </summary>
		public const int DISPATCH_METHOD = 1;
		public const int DISPATCH_PROPERTYGET = 2;
		public const int DISPATCH_PROPERTYPUT = 4;
		public const int DISPATCH_PROPERTYPUTREF = 8;
	}
	#pragma warning restore 0169

	// Structures:
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PELARRAY {
		public int paXCount;
		public int paYCount;
		public int paXExt;
		public int paYExt;
		/// <summary>
		/// A single byte after four ints. With Pack = 4 the struct is rounded up to 20 bytes: 16 +
		/// 1 + 3 padding.
		/// </summary>
		public byte paRGBs;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PICTDESC {
		/// <summary>
		/// PICTDESC, PICTDESCBMP, PICTDESCICO and PICTDESCMETA all begin with the same two ints.
		/// They share a common 8-byte prefix with 16, 16, 16 and 20 bytes in total.
		/// </summary>
		public int cbSizeofstruct;
		public int picType;
		public int hgdiobj;
		public int hPalOrXYExt;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PICTDESCBMP {
		public int cbSizeofstruct;
		public int picType;
		public int hbitmap;
		public int hpal;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PICTDESCICO {
		public int cbSizeofstruct;
		public int picType;
		public int hicon;
		public int reserved;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PICTDESCMETA {
		public int cbSizeofstruct;
		public int picType;
		public int hmeta;
		public int xExt;
		public int yExt;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct POINTFLOAT {
		public float x;
		public float y;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 2)]
	public struct POINTFX {
		/// <summary>
		/// The size and alignment of this struct follow from FIXED, since both fields are FIXED.
		/// </summary>
		public FIXED x;
		public FIXED y;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct POINTL {
		public int x;
		public int y;
	}

	/// <summary>
	/// Two shorts with Pack = 2 give 4 bytes, half the size of POINTL.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 2)]
	public struct POINTS {
		public short x;
		public short y;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	[global::System.Runtime.InteropServices.ComConversionLoss]
	public struct POLYTEXT {
		public int x;
		public int y;
		public int n;
		/// <summary>
		/// LPStr marshals the string as a null-terminated ANSI copy. The string field makes the
		/// struct non-blittable, so it is copied rather than pinned.
		/// </summary>
		[MarshalAs(UnmanagedType.LPStr)]
		public string lpstr;
		public int uiFlags;
		public RECT rcl;
		/// <summary>
		/// pdx remains an unmarshaled address that the caller must supply and keep valid.
		/// </summary>
		[ComConversionLoss( )]
		public IntPtr pdx;
	}

	/// <summary>
	/// Four ints, 16 bytes. The handle fields are plain ints filled in by native code.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PROCESS_INFORMATION {
		public int hProcess;
		public int hThread;
		public int dwProcessId;
		public int dwThreadId;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PROPSPEC {
		/// <summary>
		/// Three ints, 12 bytes.
		/// </summary>
		public int ulKind;
		public int propid_or_lpwstr;
		public int p;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct PROPVARIANT {
		/// <summary>
		/// Four shorts and two ints give a 16-byte layout with vt at offset 0.
		/// </summary>
		public short vt;
		public short wReserved1;
		public short wReserved2;
		public short wReserved3;
		public int dwReserved1;
		public int dwReserved2;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 2)]
	public struct RASTERIZER_STATUS {
		/// <summary>
		/// Three shorts with Pack = 2 make 6 bytes with no trailing padding.
		/// </summary>
		public short nSize;
		public short wFlags;
		public short nLanguageID;
	}

	/// <summary>
	/// The values are explicit, so reordering the members does not change them.
	/// </summary>
	public enum REGCLS {
		REGCLS_SINGLEUSE = 0,
		REGCLS_MULTIPLEUSE = 1,
		REGCLS_MULTI_SEPARATE = 2,
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct REMOTE_NAME_INFO {
		/// <summary>
		/// Three ints, 12 bytes.
		/// </summary>
		public int lpUniversalName;
		public int lpConnectionName;
		public int lpRemainingPath;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct REPASTESPECIAL {
		public int dwAspect;
		public int dwParam;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct REQRESIZE {
		/// <summary>
		/// The NMHDR header comes first, and the RECT follows immediately after it.
		/// </summary>
		public NMHDR NMHDR;
		public RECT rc;
	}

	/// <summary>
	/// The members are powers of two and can be ORed. TM_PLAINTEXT | TM_MULTILEVELUNDO = 9.
	/// </summary>
	public enum RE_TEXTMODE {
		TM_PLAINTEXT = 1,
		TM_RICHTEXT = 2,
		TM_SINGLELEVELUNDO = 4,
		TM_MULTILEVELUNDO = 8,
		TM_SINGLECODEPAGE = 16,
		TM_MULTICODEPAGE = 32,
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct RGNDATA {
		public RGNDATAHEADER rdh;
		/// <summary>
		/// SizeConst = 1 marshals exactly one byte of Buffer. Region data beyond that byte is not
		/// carried by this struct.
		/// </summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 1)]
		public byte[] Buffer;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	public struct RGNDATAHEADER {
		/// <summary>
		/// Four ints are followed by the RECT, so rcBound starts at offset 16.
		/// </summary>
		public int dwSize;
		public int iType;
		public int nCount;
		public int nRgnSize;
		public RECT rcBound;
	}

	// Constants:
	#pragma warning disable 0169
	[Guid("64674054-3A82-101B-8181-00AA003743D3")]
	public abstract class Registry {
		public const int PROVIDER_KEEPS_VALUE_LENGTH = 0x00000001;
		public const int REG_OPTION_RESERVED = 0x00000000;
		public const int REG_OPTION_NON_VOLATILE = 0x00000000;
		public const int REG_OPTION_VOLATILE = 0x00000001;
		public const int REG_OPTION_CREATE_LINK = 0x00000002;
		public const int REG_OPTION_BACKUP_RESTORE = 0x00000004;
		/// <summary>
		/// REG_OPTION_RESERVED and REG_OPTION_NON_VOLATILE are both 0 and add nothing. The OR gives
		/// 0 | 0 | 1 | 2 | 4 = 7.
		/// </summary>
		public const int REG_LEGAL_OPTION = (REG_OPTION_RESERVED | REG_OPTION_NON_VOLATILE | REG_OPTION_VOLATILE | REG_OPTION_CREATE_LINK | REG_OPTION_BACKUP_RESTORE );
		public const int REG_CREATED_NEW_KEY = 0x00000001;
		public const int REG_OPENED_EXISTING_KEY = 0x00000002;
		public const int REG_WHOLE_HIVE_VOLATILE = 0x00000001;
		public const int REG_REFRESH_HIVE = 0x00000002;
		public const int REG_NOTIFY_CHANGE_NAME = 0x00000001;
		public const int REG_NOTIFY_CHANGE_ATTRIBUTES = 0x00000002;
		public const int REG_NOTIFY_CHANGE_LAST_SET = 0x00000004;
		public const int REG_NOTIFY_CHANGE_SECURITY = 0x00000008;
		/// <summary>
		/// 1 | 2 | 4 | 8 = 15 (0xF), every notify bit defined above.
		/// </summary>
		public const int REG_LEGAL_CHANGE_FILTER = (REG_NOTIFY_CHANGE_NAME | REG_NOTIFY_CHANGE_ATTRIBUTES | REG_NOTIFY_CHANGE_LAST_SET | REG_NOTIFY_CHANGE_SECURITY );
		/// <summary>
		/// Each forward flag has a reverse partner four bits higher. For example, ASCII16 0x0001
		/// pairs with REVERSE_ASCII16 0x0010, and SIGNATURE 0x0008 pairs with REVERSE_SIGNATURE
		/// 0x0080.
		/// </summary>
		public const int IS_TEXT_UNICODE_ASCII16 = 0x0001;
		public const int IS_TEXT_UNICODE_REVERSE_ASCII16 = 0x0010;
		public const int IS_TEXT_UNICODE_STATISTICS = 0x0002;
		public const int IS_TEXT_UNICODE_REVERSE_STATISTICS = 0x0020;
		public const int IS_TEXT_UNICODE_CONTROLS = 0x0004;
		public const int IS_TEXT_UNICODE_REVERSE_CONTROLS = 0x0040;
		public const int IS_TEXT_UNICODE_SIGNATURE = 0x0008;
		public const int IS_TEXT_UNICODE_REVERSE_SIGNATURE = 0x0080;
		public const int IS_TEXT_UNICODE_ILLEGAL_CHARS = 0x0100;
		public const int IS_TEXT_UNICODE_ODD_LENGTH = 0x0200;
		public const int IS_TEXT_UNICODE_DBCS_LEADBYTE = 0x0400;
		public const int IS_TEXT_UNICODE_NULL_BYTES = 0x1000;
		/// <summary>
		/// UNICODE_MASK 0x000F covers the four forward flags and REVERSE_MASK 0x00F0 covers the
		/// four reverse ones. NOT_UNICODE_MASK 0x0F00 covers ILLEGAL_CHARS, ODD_LENGTH and
		/// DBCS_LEADBYTE, leaving 0x0800 unnamed here.
		/// </summary>
		public const int IS_TEXT_UNICODE_UNICODE_MASK = 0x000F;
		public const int IS_TEXT_UNICODE_REVERSE_MASK = 0x00F0;
		public const int IS_TEXT_UNICODE_NOT_UNICODE_MASK = 0x0F00;
		/// <summary>
		/// 0xF000 fits in a positive int without unchecked. Of the flags declared here, only
		/// NULL_BYTES 0x1000 falls inside it.
		/// </summary>
		public const int IS_TEXT_UNICODE_NOT_ASCII_MASK = 0xF000;
	}
	#pragma warning restore 0169
}
