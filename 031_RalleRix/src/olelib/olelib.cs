/*
 * Declares the Windows Active Desktop shell interface IActiveDesktop, its creatable class, and
 * flag enums for applying changes, adding URLs and autoplay content. Writing new ActiveDesktop()
 * yields an ActiveDesktopClass, whose methods mirror IActiveDesktop one for one. Most calls return
 * the raw HRESULT and leave failure checks to the caller; only ApplyChanges turns a failed HRESULT
 * into an exception. Strings cross as UTF-16 pointers. COMPONENT and COMPONENTSOPT structures
 * travel as raw IntPtr values, so callers allocate and free that unmanaged memory themselves.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;

namespace olelib
{
    /// <summary>
    /// These are bit flags combined with |. AD_APPLY_ALL (7) is SAVE 1 | HTMLGEN 2 | REFRESH 4, so
    /// FORCE (8) and the two refresh variants are not included and must be ORed in: for example,
    /// AD_APPLY_ALL | AD_APPLY_FORCE gives 15.
    /// </summary>
    public enum ADAPPLY
    {
        AD_APPLY_SAVE = 1,
        AD_APPLY_HTMLGEN = 2,
        AD_APPLY_REFRESH = 4,
        AD_APPLY_ALL = 7,
        AD_APPLY_FORCE = 8,
        AD_APPLY_BUFFERED_REFRESH = 16,
        AD_APPLY_DYNAMICREFRESH = 32,
    }

    /// <summary>
    /// Declared IUnknown-based, so calls go through the vtable in declaration order. Members must not be
    /// reordered or inserted.
    /// </summary>
    [Guid("F8039182-F4EA-11D0-9895-00C04FC2E024")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport]
    public interface IActiveDesktop
    {
        /// <summary>
        /// Without PreserveSig, a failed HRESULT surfaces as a COMException instead of a return
        /// value. The DispId attributes play no part here, because calls on an IUnknown-based
        /// interface go by vtable slot.
        /// </summary>
        [DispId(1610809344)]
        void ApplyChanges([In] ADAPPLY dwFlags);

        /// <summary>
        /// The StringBuilder's Capacity must be at least cchWallpaper, for example new
        /// StringBuilder(260) passed with 260. The return value is an HRESULT: zero or positive
        /// means success, negative means failure, and nothing is thrown.
        /// </summary>
        [DispId(1610809345)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetWallpaper([ComAliasName("LPWSTR")] [MarshalAs(UnmanagedType.LPWStr)] [In] [Out] StringBuilder pwszWallpaper, [ComAliasName("UINT")][In] int cchWallpaper, [ComAliasName("DWORD")][In][Optional][DefaultParameterValue(0)] int dwReserved);

        [DispId(1610809346)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int SetWallpaper([ComAliasName("LPCWSTR")] [In] [MarshalAs(UnmanagedType.LPWStr)] string pwszWallpaper, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// pwpo is [In][Out] by reference, so the shell fills the caller's struct, whereas
        /// SetWallpaperOptions only reads it.
        /// </summary>
        [DispId(1610809347)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetWallpaperOptions([In][Out] ref WALLPAPEROPT pwpo, [ComAliasName("DWORD")][In][Optional][DefaultParameterValue(0)] int dwReserved);

        [DispId(1610809348)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int SetWallpaperOptions([In] ref WALLPAPEROPT pwpo, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// Same contract as GetWallpaper: the buffer must hold cchPattern characters, and the
        /// caller must test the HRESULT.
        /// </summary>
        [DispId(1610809349)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetPattern([ComAliasName("LPWSTR")] [MarshalAs(UnmanagedType.LPWStr)] [In] [Out] StringBuilder pwszPattern, [ComAliasName("UINT")] [In] int cchPattern, [ComAliasName("DWORD")][In][Optional][DefaultParameterValue(0)] int dwReserved);

        [DispId(1610809350)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int SetPattern([ComAliasName("LPCWSTR")] [In] [MarshalAs(UnmanagedType.LPWStr)] string pwszPattern, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// pco must point to a caller-allocated COMPONENTSOPT block, for example from
        /// Marshal.AllocHGlobal. The block must stay allocated through the call and be freed
        /// afterwards.
        /// </summary>
        [DispId(1610809351)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetDesktopItemOptions([ComAliasName("COMPONENTSOPT")] [In] IntPtr pco, [ComAliasName("DWORD")][In][Optional][DefaultParameterValue(0)] int dwReserved);

        [DispId(1610809352)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int SetDesktopItemOptions([ComAliasName("COMPONENTSOPT")] [In] IntPtr pco, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// Nothing marshals the COMPONENT structure for any method here. The caller must lay it out
        /// in unmanaged memory, for instance with Marshal.StructureToPtr, before passing the
        /// pointer.
        /// </summary>
        [DispId(1610809353)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int AddDesktopItem([ComAliasName("COMPONENT")] IntPtr pcomp, [ComAliasName("DWORD")][In][Optional][DefaultParameterValue(0)] int dwReserved);

        [DispId(1610809354)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int AddDesktopItemWithUI([ComAliasName("HWND")] [In] int hwnd, [ComAliasName("COMPONENT")] [In] IntPtr pcomp, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// Unlike the other item methods, dwFlags is required and typed COMP_ELEM rather than an
        /// optional reserved int.
        /// </summary>
        [DispId(1610809355)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int ModifyDesktopItem([ComAliasName("COMPONENT")] [In] IntPtr pcomp, [ComAliasName("DWORD")] [In] COMP_ELEM dwFlags);

        [DispId(1610809356)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int RemoveDesktopItem([ComAliasName("COMPONENT")] [In] IntPtr pcomp, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// The count is written back into lpiCount and can be used to bound nComponent in
        /// GetDesktopItem.
        /// </summary>
        [DispId(1610809357)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetDesktopItemCount([ComAliasName("int*")][In][Out] ref int lpiCount, [ComAliasName("DWORD")][In][Optional][DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// [Out] on an IntPtr passed by value does not return a new pointer. The shell writes into
        /// the memory that pcomp addresses, and the caller reads it back, for example with
        /// Marshal.PtrToStructure.
        /// </summary>
        [DispId(1610809358)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetDesktopItem([ComAliasName("int")] [In] int nComponent, [ComAliasName("COMPONENT")] [In] [Out] IntPtr pcomp, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [DispId(1610809359)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetDesktopItemByID([ComAliasName("ULONG_PTR")] [In] int dwID, [ComAliasName("COMPONENT")] [In] IntPtr pcomp, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [DispId(1610809360)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GenerateDesktopItemHtml([ComAliasName("LPCWSTR")][In][MarshalAs(UnmanagedType.LPWStr)] string pwszFileName, [ComAliasName("COMPONENT")] [In] IntPtr pcomp, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        /// <summary>
        /// dwFlags is a plain int, so the ADDURL enum must be cast, as in
        /// (int)ADDURL.ADDURL_SILENT.
        /// </summary>
        [DispId(1610809361)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int ADDURL([ComAliasName("HWND")] [In] int hwnd, [ComAliasName("LPCWSTR")] [In] [MarshalAs(UnmanagedType.LPWStr)] string pszSource, [In] IntPtr pcomp, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwFlags);

        /// <summary>
        /// As with GetDesktopItem, the result lands in the memory pcomp addresses, not in a new
        /// pointer.
        /// </summary>
        [DispId(1610809362)]
        [PreserveSig]
        [return: ComAliasName("HRESULT")]
        int GetDesktopItemBySource([ComAliasName("LPCWSTR")] [In] [MarshalAs(UnmanagedType.LPWStr)] string pwszSource, [ComAliasName("COMPONENT")] [In] IntPtr pcomp, [ComAliasName("DWORD")] [In] [Optional] [DefaultParameterValue(0)] int dwReserved);
    }

    /// <summary>
    /// The CoClass attribute makes new ActiveDesktop() create an ActiveDesktopClass. This interface
    /// carries the same Guid as that class.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FAppObject | TypeLibTypeFlags.FCanCreate)]
    [Guid("75048700-EF1F-11D0-9888-006097DEACF9")]
    [CoClass(typeof(ActiveDesktopClass))]
    public interface ActiveDesktop : IActiveDesktop
    {
    }


    public enum ADDURL
    {
        ADDURL_SILENT = 1,
    }

    /// <summary>
    /// Each member is a distinct bit, so values combine: ARCONTENT_AUDIOCD 4 | ARCONTENT_DVDMOVIE 8
    /// gives 12. No member uses the value 1.
    /// </summary>
    public enum ARCONTENT
    {
        ARCONTENT_AUTORUNINF = 2,
        ARCONTENT_AUDIOCD = 4,
        ARCONTENT_DVDMOVIE = 8,
        ARCONTENT_BLANKCD = 16,
        ARCONTENT_BLANKDVD = 32,
        ARCONTENT_UNKNOWNCONTENT = 64,
        ARCONTENT_AUTOPLAYPIX = 128,
        ARCONTENT_AUTOPLAYMUSIC = 256,
        ARCONTENT_AUTOPLAYVIDEO = 512,
    }

    /// <summary>
    /// Each member implements the IActiveDesktop member with the same name and signature, so a
    /// signature change must be made in both declarations. PreserveSig in MethodImpl keeps the raw
    /// HRESULT returns on this class as well.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("75048700-EF1F-11D0-9888-006097DEACF9")]
    public class ActiveDesktopClass : IActiveDesktop, ActiveDesktop
    {
        /// <summary>
        /// As on the interface, ApplyChanges alone lacks PreserveSig, so it throws on failure while
        /// the other methods return HRESULTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ApplyChanges([In] ADAPPLY dwFlags);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetWallpaper([MarshalAs(UnmanagedType.LPWStr)] [In] [Out] StringBuilder pwszWallpaper, [In] int cchWallpaper, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetWallpaper([In] [MarshalAs(UnmanagedType.LPWStr)] string pwszWallpaper, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetWallpaperOptions([In][Out] ref WALLPAPEROPT pwpo, [In][Optional][DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetWallpaperOptions([In] ref WALLPAPEROPT pwpo, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetPattern([MarshalAs(UnmanagedType.LPWStr)] [In] [Out] StringBuilder pwszPattern, [In] int cchPattern, [In][Optional][DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetPattern([In] [MarshalAs(UnmanagedType.LPWStr)] string pwszPattern, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetDesktopItemOptions([In] IntPtr pco, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetDesktopItemOptions([In] IntPtr pco, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int AddDesktopItem([In] IntPtr pcomp, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int AddDesktopItemWithUI([In] int hwnd, [In] IntPtr pcomp, [In][Optional][DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int ModifyDesktopItem([In] IntPtr pcomp, [In] COMP_ELEM dwFlags);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int RemoveDesktopItem([In] IntPtr pcomp, [In][Optional][DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetDesktopItemCount([In] [Out] ref int lpiCount, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetDesktopItem([In] int nComponent, [In][Out] IntPtr pcomp, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetDesktopItemByID([In] int dwID, [In] IntPtr pcomp, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GenerateDesktopItemHtml([In][MarshalAs(UnmanagedType.LPWStr)] string pwszFileName, [In] IntPtr pcomp, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int ADDURL([In] int hwnd, [In] [MarshalAs(UnmanagedType.LPWStr)] string pszSource, [In] IntPtr pcomp, [In] [Optional] [DefaultParameterValue(0)] int dwFlags);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetDesktopItemBySource([In] [MarshalAs(UnmanagedType.LPWStr)] string pwszSource, [In] IntPtr pcomp, [In] [Optional] [DefaultParameterValue(0)] int dwReserved);
    }

}
