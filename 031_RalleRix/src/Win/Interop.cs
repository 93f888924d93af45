/*
 * Declares managed views of native COM interfaces for lock-byte storage, memory allocation,
 * persistence, property sets, streams, shell folders, shell icons and shell links, so managed code
 * can call objects it gets from the system through their vtables. Every interface is imported with
 * a fixed IID and derives only from IUnknown, so each declared method maps to the next vtable slot
 * in declaration order. Apart from the allocator, whose methods return raw values, every method
 * turns a failing native HRESULT into an exception and delivers its declared return value through
 * a trailing native out parameter. Strings cross as ANSI or UTF-16 depending on each parameter's
 * MarshalAs, and 64-bit sizes and offsets cross as decimals marshaled as CURRENCY.
 */
#pragma warning disable CS1591

namespace Win
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Text;

    /// <summary>
    /// The Guid is the interface ID the runtime passes to QueryInterface when a native object is
    /// cast to this type, so it must match the native interface exactly. Methods occupy vtable
    /// slots after the three IUnknown slots in the order written here, so reordering, inserting or
    /// removing a member makes calls land on the wrong native function.
    /// </summary>
    [Guid("0000000A-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBLockBytes
    {
        /// <summary>
        /// Without PreserveSig, the int return is not the native return value: the runtime appends
        /// a hidden out parameter, returns what the native side wrote there (the byte count), and
        /// throws for a failing HRESULT. The decimal offset is marshaled as CURRENCY, a 64-bit
        /// integer scaled by 10,000, so passing 0.0512m gives the native side a raw offset of 512.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int ReadAt([In, MarshalAs(UnmanagedType.Currency)] decimal ulOffset, [In] IntPtr pv, [In] int cb);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int WriteAt([In, MarshalAs(UnmanagedType.Currency)] decimal ulOffset, [In] IntPtr pv, [In] int cb);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Flush();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetSize([In, MarshalAs(UnmanagedType.Currency)] decimal cb);
        /// <summary>
        /// Both the offset and the length go through the 10,000 scaling, while dwLockType is passed
        /// through as a plain integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LockRegion([In, MarshalAs(UnmanagedType.Currency)] decimal libOffset, [In, MarshalAs(UnmanagedType.Currency)] decimal cb, [In] int dwLockType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void UnlockRegion([In, MarshalAs(UnmanagedType.Currency)] decimal libOffset, [In, MarshalAs(UnmanagedType.Currency)] decimal cb, [In] int dwLockType);
        /// <summary>
        /// The caller's STATSTG is copied in and written back after the call, so its fields hold
        /// what the native side filled in; grfStatFlag is forwarded unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Stat([In, Out] ref STATSTG pstatstg, [In] int grfStatFlag);
    }

    /// <summary>
    /// Every method carries PreserveSig, so native return values come back exactly as the native
    /// side returns them, with no HRESULT check and no exception. Block addresses are carried as
    /// int rather than IntPtr.
    /// </summary>
    [Guid("00000002-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBMalloc
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int Alloc([In] int cb);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int Realloc([In] int __MIDL_0000, [In] int cb);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Free([In] int pv);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetSize([In] int pv);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int DidAlloc(int pv);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HeapMinimize();
    }

    /// <summary>
    /// String parameters marshaled as LPStr are converted to and from the system ANSI code page, so
    /// characters outside that page do not round-trip.
    /// </summary>
    [Guid("000214E1-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBNewShortcutHook
    {
        /// <summary>
        /// The window handle is passed as an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetReferent([MarshalAs(UnmanagedType.LPStr)] string pcszReferent, int hwnd);
        /// <summary>
        /// The native side writes into the StringBuilder, which comes back to the caller; its
        /// capacity must be at least the cch length argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetReferent([MarshalAs(UnmanagedType.LPStr)] StringBuilder pszReferent, int cchReferent);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetFolder([MarshalAs(UnmanagedType.LPStr)] string pcszFolder);
        /// <summary>
        /// As with GetReferent, the StringBuilder's capacity must cover cchFolder characters, and
        /// the text is ANSI-converted on the way back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetFolder([MarshalAs(UnmanagedType.LPStr)] StringBuilder pszFolder, int cchFolder);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetName([MarshalAs(UnmanagedType.LPStr)] StringBuilder pszName, int cchName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetExtension([MarshalAs(UnmanagedType.LPStr)] StringBuilder pszExtension, int cchExtension);
    }

    /// <summary>
    /// Base interface for the three persistence interfaces below; it holds only the GetClassID
    /// slot.
    /// </summary>
    [Guid("0000010C-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBPersist
    {
        /// <summary>
        /// The caller's UUID is passed by reference and overwritten with the class ID the object
        /// reports.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetClassID([In, Out] ref UUID pClassID);
    }

    [Guid("0000010B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBPersistFile : IVBPersist
    {
        /// <summary>
        /// COM interop does not carry inherited members into a derived imported interface's vtable,
        /// so GetClassID is redeclared with new to fill the first slot after IUnknown; without it,
        /// every later method would be shifted by one slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void GetClassID([In, Out] ref UUID pClassID);
        /// <summary>
        /// Declared void without PreserveSig, so only a failing HRESULT becomes visible, as an
        /// exception; success codes are discarded.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsDirty();
        /// <summary>
        /// File names here are marshaled as LPWStr (UTF-16), unlike the ANSI strings of the shell
        /// link and shortcut interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Load([In, MarshalAs(UnmanagedType.LPWStr)] string pszFileName, [In] int dwMode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([In, MarshalAs(UnmanagedType.LPWStr)] string pszFileName, [In] BOOL fRemember);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveCompleted([In, MarshalAs(UnmanagedType.LPWStr)] string pszFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetCurFile([In] int ppszFileName);
    }

    [Guid("0000010A-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBPersistStorage : IVBPersist
    {
        /// <summary>
        /// Redeclared for the same vtable layout reason as in IVBPersistFile.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void GetClassID([In, Out] ref UUID pClassID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsDirty();
        /// <summary>
        /// The storage object is passed as an interface pointer; the runtime hands the native side
        /// a COM pointer for the managed wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void InitNew([In, MarshalAs(UnmanagedType.Interface)] IVBStorage pStg);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Load([In, MarshalAs(UnmanagedType.Interface)] IVBStorage pStg);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([In, MarshalAs(UnmanagedType.Interface)] IVBStorage pStgSave, [In] BOOL fSameAsLoad);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveCompleted([In, MarshalAs(UnmanagedType.Interface)] IVBStorage pStgNew);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HandsOffStorage();
    }

    [Guid("00000109-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBPersistStream : IVBPersist
    {
        /// <summary>
        /// Redeclared so this slot comes first after IUnknown, as in the other persistence
        /// interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void GetClassID([In, Out] ref UUID pClassID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Load([In, MarshalAs(UnmanagedType.Interface)] IVBStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([In, MarshalAs(UnmanagedType.Interface)] IVBStream pstm, [In] BOOL fClearDirty);
        /// <summary>
        /// The maximum size comes back through the hidden retval as CURRENCY, so a raw native size
        /// of 2048 appears here as 0.2048m.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        decimal GetSizeMax();
    }

    [Guid("0000013A-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBPropertySetStorage
    {
        /// <summary>
        /// The new property storage is returned through the hidden retval parameter as an interface
        /// and wrapped by the runtime; a failing HRESULT throws instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IVBPropertyStorage Create([In] ref UUID rfmtid, [In] ref UUID pclsid, [In] int grfFlags, [In] int grfMode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IVBPropertyStorage Open([In] ref UUID rfmtid, [In] int grfMode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DELETE([In] ref UUID rfmtid);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IVBEnumSTATPROPSETSTG  Enum();
    }

    [Guid("00000138-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBPropertyStorage
    {
        /// <summary>
        /// Each ref struct argument passes the address of a single struct, and cpspec tells the
        /// native side how many entries to read from there, so with one managed struct the count is
        /// 1. The PROPVARIANT is copied back after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReadMultiple([In] int cpspec, [In] ref PROPSPEC rgpspec, [In, Out] ref PROPVARIANT rgpropvar);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteMultiple([In] int cpspec, [In] ref PROPSPEC rgpspec, [In] ref PROPVARIANT rgpropvar, [In] int propidNameFirst);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteMultiple([In] int cpspec, [In] ref PROPSPEC rgpspec);
        /// <summary>
        /// The ref int arguments carry the address of a single int each, with cpropid giving how
        /// many entries the native side uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReadPropertyNames([In] int cpropid, [In] ref int rgpropid, [In, Out] ref int rglpwstrName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WritePropertyNames([In] int cpropid, [In] ref int rgpropid, [In] ref int rglpwstrName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeletePropertyNames([In] int cpropid, [In] ref int rgpropid);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Commit([In] int grfCommitFlags);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Revert();
        /// <summary>
        /// The enumerator comes back through the hidden retval and is wrapped by the runtime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IVBEnumSTATPROPSTG  Enum();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetTimes([In] IntPtr pctime, [In] IntPtr patime, [In] IntPtr pmtime);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetClass([In] ref UUID clsid);
        /// <summary>
        /// The STATPROPSETSTG comes back through the hidden retval parameter, so the caller
        /// receives a filled copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        STATPROPSETSTG Stat();
    }

    [Guid("00000012-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBRootStorage
    {
        /// <summary>
        /// The file name is marshaled as UTF-16.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SwitchToFile([In, MarshalAs(UnmanagedType.LPWStr)] string pszFile);
    }

    /// <summary>
    /// The pv buffers are raw native memory the caller owns; they must hold at least cb bytes.
    /// </summary>
    [Guid("0C733A30-2A1C-11CE-ADE5-00AA0044773D"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBSequentialStream
    {
        /// <summary>
        /// pcbRead is passed by value as an int, so the call carries whatever number the caller
        /// puts there rather than receiving a count back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Read([In, Out] IntPtr pv, [In] int cb, [In] int pcbRead);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Write([In] IntPtr pv, [In] int cb, [In] int pcbWritten);
    }

    [Guid("000214E6-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBShellFolder
    {
        /// <summary>
        /// The three ref int arguments are copied in and receive the values the native side writes:
        /// characters consumed, the item ID list and the attributes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ParseDisplayName(int hwndOwner, int pbcReserved, [MarshalAs(UnmanagedType.LPWStr)] string lpszDisplayName, ref int pchEaten, ref int ppidl, ref int pdwAttributes);
        /// <summary>
        /// The enumerator is returned through the ref parameter, replacing whatever reference the
        /// caller passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EnumObjects(int hwndOwner, ESHCONTF grfFlags, [MarshalAs(UnmanagedType.Interface)] ref IVBEnumIDList ppenumIDList);
        /// <summary>
        /// ppvOut is an address the caller supplies, and the native side stores the requested
        /// interface pointer there; the managed side does not wrap it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void BindToObject(int pidl, int pbcReserved, ref UUID riid, IntPtr ppvOut);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void BindToStorage(int pidl, int pbcReserved, ref UUID riid, IntPtr ppvObj);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CompareIDs(IntPtr lParam, int pidl1, int pidl2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CreateViewObject(int hwndOwner, ref UUID riid, IntPtr ppvOut);
        /// <summary>
        /// rgfInOut is both input and output: the caller sets the attribute bits to ask about and
        /// receives the bits the folder reports.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetAttributesOf(int cidl, ref int apidl, ref ESFGAO rgfInOut);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetUIObjectOf(int hwndOwner, int cidl, ref int apidl, ref UUID riid, ref int prgfInOut, IntPtr ppvOut);
        /// <summary>
        /// The STRRET is filled in place, and its contents are in whatever form the native side
        /// chose for the name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetDisplayNameOf(int pidl, ESHGDN uFlags, ref STRRET lpName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetNameOf(int hwndOwner, int pidl, [MarshalAs(UnmanagedType.LPWStr)] string lpszName, ESHCONTF uFlags, ref int ppidlOut);
    }

    [Guid("000214E5-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBShellIcon
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetIconOf(int pidl, int flags, ref int lpIconIndex);
    }

    /// <summary>
    /// Same IID and vtable rules as the other interfaces; strings here are ANSI, so paths with
    /// characters outside the code page do not round-trip.
    /// </summary>
    [Guid("000214EE-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IVBShellLink
    {
        /// <summary>
        /// pszFile is a StringBuilder, so the path written here comes back to the caller; its
        /// capacity must be at least cchMaxPath.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetPath([In, Out, MarshalAs(UnmanagedType.LPStr)] StringBuilder pszFile, [In] int cchMaxPath, [In, Out] IntPtr pfd, [In] ESLGP fFlags);
        /// <summary>
        /// The item ID list comes back through the hidden retval as an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetIDList();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetIDList([In] int pidl);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetDescription([In, Out, MarshalAs(UnmanagedType.LPStr)] StringBuilder pszName, [In] int cchMaxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetDescription([In, MarshalAs(UnmanagedType.LPStr)] string pszName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetWorkingDirectory([In, Out, MarshalAs(UnmanagedType.LPStr)] StringBuilder pszDir, [In] int cchMaxPath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetWorkingDirectory([In, MarshalAs(UnmanagedType.LPStr)] string pszDir);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetArguments([MarshalAs(UnmanagedType.LPStr)] StringBuilder pszArgs, int cchMaxPath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetArguments([In, MarshalAs(UnmanagedType.LPStr)] string pszArgs);
        /// <summary>
        /// The hotkey value arrives through the hidden retval as a 16-bit short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short GetHotkey();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetHotkey([In] short wHotkey);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetShowCmd();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetShowCmd([In] int iShowCmd);
        /// <summary>
        /// The icon path buffer must hold cchIconPath characters, and piIcon is copied in and
        /// overwritten with the icon index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetIconLocation([In, Out, MarshalAs(UnmanagedType.LPStr)] StringBuilder pszIconPath, [In] int cchIconPath, [In, Out] ref int piIcon);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetIconLocation([In, MarshalAs(UnmanagedType.LPStr)] string pszIconPath, [In] int iIcon);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetRelativePath([In, MarshalAs(UnmanagedType.LPStr)] string pszPathRel, [In] int dwReserved);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Resolve([In] int hwnd, [In] ESLR fFlags);
        /// <summary>
        /// SetPath is the final declared slot, so any member added to this interface must go after
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetPath([In, MarshalAs(UnmanagedType.LPStr)] string pszFile);
    }
}
