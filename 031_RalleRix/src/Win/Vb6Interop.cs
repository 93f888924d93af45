/*
 * Declares managed layouts of Win32 and OLE structures and IUnknown-based COM interfaces (Active
 * Desktop, shell context menus, type-library creation, storage and shell enumerators, icon
 * extraction) so managed code can call native components through runtime-callable wrappers. The
 * structs are sequential data blocks passed by value or by ref into these methods. Each interface
 * is bound to its native interface by the Guid attribute, and its methods occupy vtable slots in
 * declaration order after the three IUnknown slots, so declaration order must match the native
 * table exactly. Except on IVBEnumIDList, a failing HRESULT is raised as an exception rather than
 * returned.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;
using WALLPAPEROPT = olelib.WALLPAPEROPT;
using CMINVOKECOMMANDINFO = olelib.CMINVOKECOMMANDINFO;

namespace Win
{
    #region Structs
    /// <summary>
    /// Argument block for the rich edit EM_GETTEXTEX message; every field is 32-bit or
    /// pointer-sized, so Pack = 4 adds no padding between them.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4), ComConversionLoss]
    public struct GETTEXTEX
    {
        /// <summary>
        /// Size in bytes of the output buffer the control writes into, not the size of this struct.
        /// </summary>
        public int cb;
        public int flags;
        public int codepage;
        public int lpDefaultChar;
        /// <summary>
        /// ComConversionLoss marks that only the raw address survives marshalling, so the caller
        /// owns whatever it points to.
        /// </summary>
        [ComConversionLoss]
        public IntPtr lpUsedDefChar;
    }

    /// <summary>
    /// Argument block for EM_GETTEXTLENGTHEX; flags select how the length is counted and codepage
    /// selects the character set it is counted in.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct GETTEXTLENGTHEX
    {
        public int flags;
        public int codepage;
    }

    /// <summary>
    /// With Pack = 4 and POINTL as two 32-bit ints, the layout is 4 + 4 + 8 + 2 + 2 = 20 bytes, and
    /// the two trailing shorts sit back to back with no padding.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct GLYPHMETRICS
    {
        public int gmBlackBoxX;
        public int gmBlackBoxY;
        public POINTL gmptGlyphOrigin;
        /// <summary>
        /// The cell increments are 16-bit, matching the native field widths, so they must not be
        /// widened to int.
        /// </summary>
        public short gmCellIncX;
        public short gmCellIncY;
    }

    /// <summary>
    /// Floating-point counterpart of GLYPHMETRICS, as filled per glyph by the OpenGL
    /// wglUseFontOutlines call.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct GLYPHMETRICSFLOAT
    {
        public float gmfBlackBoxX;
        public float gmfBlackBoxY;
        public POINTFLOAT gmfptGlyphOrigin;
        public float gmfCellIncX;
        public float gmfCellIncY;
    }
    /// <summary>
    /// VB DataType for HANDLETABLE
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct HANDLETABLE
    {
        /// <summary>
        /// ByValArray with SizeConst = 1 marshals exactly one inline handle, so only the first
        /// entry of a native table is visible through this field.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 1)]
        public int[] objectHandle;
    }

    /// <summary>
    /// Holds the red, green and blue endpoints, in that order, as three consecutive CIEXYZ values.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct ICEXYZTRIPLE
    {
        public CIEXYZ ciexyzRed;
        public CIEXYZ ciexyzGreen;
        public CIEXYZ ciexyzBlue;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct ICONINFO
    {
        /// <summary>
        /// Nonzero describes an icon and zero a cursor; for icons the native side places the
        /// hotspot at the centre and ignores the two hotspot fields.
        /// </summary>
        public int fIcon;
        public int xHotspot;
        public int yHotspot;
        public int hbmMask;
        public int hbmColor;
    }

    /// <summary>
    /// An int followed by a short under Pack = 4 gives 4 + 2 bytes plus 2 bytes of trailing
    /// padding, so the struct occupies 8 bytes.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct IDLDESC
    {
        public int dwReserved;
        public short wIDLFlags;
    }

    /// <summary>
    /// Filled by ImageList_GetImageInfo; rcImage is the rectangle that the requested image occupies
    /// inside the shared hbmImage bitmap.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct IMAGEINFO
    {
        public int hbmImage;
        public int hbmMask;
        public int Unused1;
        public int Unused2;
        public RECT rcImage;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct IMAGELISTDRAWPARAMS
    {
        /// <summary>
        /// Must be set to the struct size before the native draw call; 14 four-byte fields give 56
        /// bytes.
        /// </summary>
        public int cbSize;
        public int himl;
        /// <summary>
        /// Zero-based index of the image to draw within the image list named by himl.
        /// </summary>
        public int i;
        public int hdcDst;
        public int x;
        public int y;
        public int cx;
        public int cy;
        /// <summary>
        /// Offset inside the source image at which drawing starts, used together with cx and cy to
        /// draw part of an image.
        /// </summary>
        public int xBitmap;
        public int yBitmap;
        /// <summary>
        /// Background and foreground colours are COLORREF values packed into an int.
        /// </summary>
        public int rgbBk;
        public int rgbFg;
        public int fStyle;
        public int dwRop;
    }

    /// <summary>
    /// VB DataType for ITEMIDLIST
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct ITEMIDLIST
    {
        /// <summary>
        /// Pack = 2 keeps two-byte alignment, unlike the four-byte packing of every other struct
        /// here; a native list continues with further items and ends at an item whose size is zero,
        /// but this field maps only the first.
        /// </summary>
        public SHITEMID mkid;
    }
    #endregion

    #region Enums
    /// <summary>
    /// Each member is a distinct bit and matches the OLE Automation numbering, so renumbering would
    /// change what native code receives.
    /// </summary>
    public enum INVOKEKIND : int
    {
        INVOKE_FUNC = 1,
        INVOKE_PROPERTYGET = 2,
        INVOKE_PROPERTYPUT = 4,
        INVOKE_PROPERTYPUTREF = 8,
    }   
    #endregion

	#region Interfaces
    /// <summary>
    /// VB Interface for IActiveDesktop
    /// </summary>
    [ComImport, Guid("F490EB00-1240-11D1-9888-006097DEACF9"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVBActiveDesktop
    {
        /// <summary>
        /// The Set and Add methods only stage changes; they take effect when this is called with
        /// the chosen flags.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ApplyChanges([In] ADACFLAGS dwFlags);
        /// <summary>
        /// Writes a UTF-16 path into the builder; pass its capacity as cchWallpaper so the native
        /// side cannot write past it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetWallpaper([In, Out, MarshalAs(UnmanagedType.LPWStr)] StringBuilder pwszWallpaper, [In] int cchWallpaper, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetWallpaper([In, Out, MarshalAs(UnmanagedType.LPWStr)] string pwszWallpaper, [In] int dwReserved);
        /// <summary>
        /// Reads into the caller's struct in place, so the struct must be initialised before the
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetWallpaperOptions([In, Out] ref WALLPAPEROPT pwpo, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetWallpaperOptions([In] ref WALLPAPEROPT pwpo, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetPattern([In, Out, MarshalAs(UnmanagedType.LPWStr)] StringBuilder pwszPattern, [In] int cchPattern, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetPattern([In, MarshalAs(UnmanagedType.LPWStr)] string pwszPattern, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetDesktopItemOptions([In, Out] ref COMPONENTSOPT pco, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetDesktopItemOptions([In] ref COMPONENTSOPT pco, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddDesktopItem([In] ref COMPONENT pcomp, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddDesktopItemWithUI([In] int hwnd, [In, Out] ref COMPONENT pcomp, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ModifyDesktopItem([In, Out] ref COMPONENT pcomp, [In] ADCOMPFLAGS dwFlags);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveDesktopItem([In, Out] ref COMPONENT pcomp, [In] int dwReserved);
        /// <summary>
        /// Yields the count used as the exclusive upper bound for the nComponent index of
        /// GetDesktopItem, counting from zero.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetDesktopItemCount([In, Out] ref int lpiCount, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetDesktopItem([In] int nComponent, [In, Out] ref COMPONENT pcomp, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetDesktopItemByID([In] int dwID, [In, Out] ref COMPONENT pcomp, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GenerateDesktopItemHtml([In, MarshalAs(UnmanagedType.LPWStr)] string pwszFileName, [In, Out] ref COMPONENT pcomp, [In] int dwReserved);
        /// <summary>
        /// hwnd is the parent window for any UI the call shows, and dwFlags controls whether that
        /// UI appears.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddUrl([In] int hwnd, [In, MarshalAs(UnmanagedType.LPWStr)] string pszSource, [In, Out] ref COMPONENT pcomp, [In] ADURLFLAGS dwFlags);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetDesktopItemBySource([In, MarshalAs(UnmanagedType.LPWStr)] string pwszSource, [In, Out] ref COMPONENT pcomp, [In] int dwReserved);
    }

    /// <summary>
    /// VB Interface for IContextMenu
    /// </summary>
    [ComImport, Guid("000214E4-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVBContextMenu
    {
        /// <summary>
        /// The handler inserts its items at position indexMenu using command ids from idCmdFirst to
        /// idCmdLast inclusive.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void QueryContextMenu(int hMenu, int indexMenu, int idCmdFirst, int idCmdLast, int uFlags);
        /// <summary>
        /// The command is named either by an offset from idCmdFirst or by a verb string, as set in
        /// CMINVOKECOMMANDINFO.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InvokeCommand(ref CMINVOKECOMMANDINFO lpici);
        /// <summary>
        /// Fills an ANSI buffer of at most cchMax characters with the help text or verb chosen by
        /// uType for the command at offset idCmd.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetCommandString(int idCmd, int uType, ref int pwReserved, [MarshalAs(UnmanagedType.LPStr)] StringBuilder pszName, int cchMax);
    }

    /// <summary>
    /// Managed COM imports do not inherit vtables from a base interface, so the three IContextMenu
    /// methods are declared again in their native order before HandleMenuMsg.
    /// </summary>
    [ComImport]
    [Guid("000214F4-0000-0000-C000-000000000046")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVBContextMenu2
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void QueryContextMenu(int hMenu, int indexMenu, int idCmdFirst, int idCmdLast, int uFlags);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InvokeCommand(ref CMINVOKECOMMANDINFO lpici);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetCommandString(int idCmd, int uType, ref int pwReserved, [MarshalAs(UnmanagedType.LPStr)] StringBuilder pszName, int cchMax);
        /// <summary>
        /// Forwards owner-draw and popup messages, such as WM_INITMENUPOPUP, WM_DRAWITEM and
        /// WM_MEASUREITEM, to the handler that built those menu items.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void HandleMenuMsg(int uMsg, int wParam, IntPtr lParam);
    }

    /// <summary>
    /// VB Interface for ICreateTypeInfo
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("00020405-0000-0000-C000-000000000046")]
    public interface IVBCreateTypeInfo
    {
        /// <summary>
        /// Assigns the type's identity; every type created in one library needs a distinct GUID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetGuid([In] ref UUID guid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetTypeFlags([In] int uTypeFlags);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetDocString([In, MarshalAs(UnmanagedType.LPWStr)] string lpstrDoc);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetHelpContext([In] int dwHelpContext);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetVersion([In] short wMajorVerNum, [In] short wMinorVerNum);
        /// <summary>
        /// TypeToTypeInfoMarshaler converts a managed Type into an ITypeInfo, and the handle
        /// returned through phreftype is what AddImplType expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddRefTypeInfo([In, MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] Type ptinfo, [In] ref int phreftype);
        /// <summary>
        /// index is the zero-based slot of the new function; the names for that slot are set
        /// afterwards with SetFuncAndParamNames.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddFuncDesc([In] int index, [In] ref FUNCDESC pfuncdesc);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddImplType([In] int index, [In] int hreftype);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetImplTypeFlags([In] int index, [In] int impltypeflags);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetAlignment([In] short cbAlignment);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetSchema([In, MarshalAs(UnmanagedType.LPWStr)] string lpstrSchema);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddVarDesc([In] int index, [In] ref VARDESC pvardesc);
        /// <summary>
        /// rgszNames is the native address of an array of cNames wide-string pointers, function
        /// name first and then the parameter names.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetFuncAndParamNames([In] int index, [In] int rgszNames, [In] int cNames);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetVarName([In] int index, [In, MarshalAs(UnmanagedType.LPWStr)] string szName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetTypeDescAlias([In] ref TYPEDESC ptdescAlias);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DefineFuncAsDllEntry([In] int index, [In, MarshalAs(UnmanagedType.LPWStr)] string szDllName, [In, MarshalAs(UnmanagedType.LPWStr)] string szProcName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetFuncDocString([In] int index, [In, MarshalAs(UnmanagedType.LPWStr)] string szDocString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetVarDocString([In] int index, [In, MarshalAs(UnmanagedType.LPWStr)] string szDocString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetFuncHelpContext([In] int index, [In] int dwHelpContext);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetVarHelpContext([In] int index, [In] int dwHelpContext);
        /// <summary>
        /// Takes a BSTR, unlike the LPWStr strings of the other setters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetMops([In] int index, [In, MarshalAs(UnmanagedType.BStr)] string bstrMops);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetTypeIdldesc([In] ref IDLDESC pidldesc);
        /// <summary>
        /// Finalises offsets and the vtable after all functions, variables and implemented types
        /// have been added, and before the library is saved.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void LayOut();
    }

    /// <summary>
    /// VB Interface for ICreateTypeLib
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("00020406-0000-0000-C000-000000000046")]
    public interface IVBCreateTypeLib
    {
        /// <summary>
        /// Returns a builder for a new type of the given kind; the type becomes part of the library
        /// that SaveAllChanges writes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IVBCreateTypeInfo CreateTypeInfo([In, MarshalAs(UnmanagedType.LPWStr)] string szName, [In] TYPEKIND tkind);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetName([MarshalAs(UnmanagedType.LPWStr)] string szName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetVersion([In] short wMajorVerNum, [In] short wMinorVerNum);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetGuid([In] ref UUID guid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetDocString([In, MarshalAs(UnmanagedType.LPWStr)] string szDoc);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetHelpFileName([In, MarshalAs(UnmanagedType.LPWStr)] string szHelpFileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetHelpContext([In] int dwHelpContext);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetLcid([In] int lcid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetLibFlags([In] int uLibFlags);
        /// <summary>
        /// Writes the library to its file; each created type should already have been laid out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SaveAllChanges();
    }

    /// <summary>
    ///  VB Interface for IEnumIDList
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("000214F2-0000-0000-C000-000000000046")]
    public interface IVBEnumIDList
    {
        /// <summary>
        /// PreserveSig returns the HRESULT as an int, so S_FALSE (1) on a short fetch can be seen;
        /// rgelt receives item ID list pointers that the caller frees.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Next(int celt, ref int rgelt, ref int pceltFetched);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Skip(int celt);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Reset();
        /// <summary>
        /// The clone starts at the same position but moves independently of this enumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Clone([MarshalAs(UnmanagedType.Interface)] ref IVBEnumIDList ppenum);
    }

    /// <summary>
    /// VB Interface for IEnumSTATPROPSETSTG
    /// </summary>
    [ComImport, Guid("0000013B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVBEnumSTATPROPSETSTG
    {
        /// <summary>
        /// Without PreserveSig, S_FALSE counts as success, so reaching the end raises no exception
        /// and a short fetch is not reported through the return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Next([In] int celt, [In] ref STATPROPSETSTG rgelt, [In] int pceltFetched);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Skip([In] int celt);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clone([In, Out, MarshalAs(UnmanagedType.Interface)] ref IVBEnumSTATPROPSETSTG ppenum);
    }

    /// <summary>
    /// VB Interface for IEnumSTATPROPSTG
    /// </summary>
    [ComImport, Guid("00000139-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVBEnumSTATPROPSTG
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Next([In] int celt, [In] ref STATPROPSTG rgelt, [In] int pceltFetched);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Skip([In] int celt);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clone([In, Out, MarshalAs(UnmanagedType.Interface)] ref IVBEnumSTATPROPSTG ppenum);
    }

    /// <summary>
    /// VB Interface for IEnumSTATSTG
    /// </summary>
    [ComImport, Guid("0000000D-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVBEnumSTATSTG
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Next([In] int celt, [In] ref STATSTG rgelt, [In] int pceltFetched);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Skip([In] int celt);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clone([In, Out, MarshalAs(UnmanagedType.Interface)] ref IVBEnumSTATSTG ppenum);
    }

    /// <summary>
    /// VB Interface for IEnumVARIANT IUnknown
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("00020404-0000-0000-C000-000000000046")]
    public interface IVBEnumVARIANT
    {
        /// <summary>
        /// UnmanagedType.Struct marshals the object as a VARIANT in both directions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Next([In] int celt, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object rgvar, [In] int pceltFetched);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Skip([In] int celt);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        /// <summary>
        /// EnumeratorToEnumVariantMarshaler presents the cloned native enumerator to managed code
        /// as an IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clone([In, Out, MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] ref System.Collections.IEnumerator ppenum);
    }

	/// <summary>
	///  VB Interface for IExtractIcon
	/// </summary>
	[ComImport, Guid("000214EB-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IVBExtractIcon
	{
		/// <summary>
		/// Returns the icon's file in an ANSI buffer of cchMax characters, plus an index and flags;
		/// those are what Extract takes next.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetIconLocation(int uFlags, [MarshalAs(UnmanagedType.LPStr)] StringBuilder szIconFile, int cchMax, ref int piIndex, ref int pwFlags);
		/// <summary>
		/// nIconSize packs the large size in the low word and the small size in the high word; 32
		/// and 16 give (16 &lt;&lt; 16) | 32 = 1048608.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Extract([MarshalAs(UnmanagedType.LPStr)] string pszFile, int nIconIndex, ref int phiconLarge, ref int phiconSmall, int nIconSize);
	}
    #endregion
}
