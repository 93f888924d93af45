using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    /// <summary>
    /// One permission of a permission list (the security's Get…PermissionGuidList and
    /// GetSystemLevelPermissionsList): its GUID and description.
    /// </summary>
    [Guid("5E0B6B2A-7C1D-4F3E-9A51-2D8C4B7E6F10")]
    [ComImport]
    public interface CPermissionItem
    {
        string GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
