/*
 * Declares a single-method COM interface. RecreateInventoryEntries runs entirely on the COM object
 * and reports its outcome only as a bool.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    [TypeLibType((short) 0x10d0), Guid("2BB30D44-F1E4-4172-8C7B-3B4E7F2A9FA7"), ComImport]
    public interface _IInventory
    {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool RecreateInventoryEntries();
    }
}
