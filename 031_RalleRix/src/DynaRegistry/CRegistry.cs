/*
 * Declares the registry COM interface and its root enum: each call names a root, current user or
 * local machine, then a section or key path and a key, and every string crosses as a BSTR. new
 * CRegistry() creates a Tordezo.Stubs.Framework.CRegistryClass.
 */
using System.Runtime.InteropServices;

namespace DynaRegistry
{
    /// <summary>
    /// No member is 0, so default(RegistryRootEnum) matches neither named root.
    /// </summary>
    [Guid("A896F982-7637-44E7-833F-EE03F9E5E5B6")]
    public enum RegistryRootEnum
    {
        eCURRENT_USER = 1,
        eLOCAL_MACHINE = 2,
    }

    /// <summary>
    /// Being ComImport, its methods map to COM slots in declaration order, so reordering or
    /// inserting members breaks calls.
    /// </summary>
    [Guid("DCA8370D-C16D-4BDA-9A4E-FEF3CE413D23")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CRegistry
    {
        /// <summary>
        /// C# supplies the Default and CreateIfMissing values at the call site when they are
        /// omitted.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSetting([In] RegistryRootEnum Root, [In, MarshalAs(UnmanagedType.BStr)] string Section, [In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Default = "", [In] bool CreateIfMissing = false);
        void SaveSetting([In] RegistryRootEnum Root, [In, MarshalAs(UnmanagedType.BStr)] string Section, [In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Setting);
        void DeleteSetting([In] RegistryRootEnum Root, [In, MarshalAs(UnmanagedType.BStr)] string Section, [In, MarshalAs(UnmanagedType.BStr)] string Key = "");
        void SaveCustomSetting([In] RegistryRootEnum Root, [In, MarshalAs(UnmanagedType.BStr)] string KeyPath, [In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Setting);
        void SaveCustomDWordSetting([In] RegistryRootEnum Root, [In, MarshalAs(UnmanagedType.BStr)] string KeyPath, [In, MarshalAs(UnmanagedType.BStr)] string Key, [In] int Setting);
        void DeleteCustomSetting([In] RegistryRootEnum Root, [In, MarshalAs(UnmanagedType.BStr)] string KeyPath, [In, MarshalAs(UnmanagedType.BStr)] string Key = "");
    }

    [CoClass(typeof(Tordezo.Stubs.Framework.CRegistryClass))]
    [Guid("7E79A285-BA7F-427C-B256-D6988195E0C9")]
    [ComImport]
    public interface CRegistry : _CRegistry
    {
    }
}
