/*
 * COM contract for recordset information, with one call that loads with no arguments and one that
 * opens a recordset from an ADODB Stream.
 */
namespace RalleRix
{
    using ADODB;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// 4304 is the decimal form of 0x10d0, the flag value the other interfaces in this namespace
    /// use.
    /// </summary>
    [ComImport, Guid("9ABFAA6A-813B-4C09-808D-E4B016CA8DC3"), TypeLibType((short) 4304)]
    public interface _IRecordsetInfo
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        void AutoLoad();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        void OpenRecordsetFromStream([In, MarshalAs(UnmanagedType.Interface)] Stream Stream);
    }
}
