/*
 * Declares a one-method COM interface that returns a VBA Collection for a given path string. The
 * types of the collection's elements are decided by the COM implementation.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    [Guid("D5D6BC56-485B-4CA7-A81C-D7DB2F16EE8E"), TypeLibType((short) 0x10d0), ComImport]
    public interface _IConversion
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60030002)]
        Collection GetCompanyList([MarshalAs(UnmanagedType.BStr), In] string Path);
    }
}
