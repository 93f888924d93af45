/*
 * Makes new IInventory() create an IInventoryClass, used through ValraTro._IInventory's members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(IInventoryClass))]
    [Guid("2BB30D44-F1E4-4172-8C7B-3B4E7F2A9FA7")]
    [ComImport]
    public interface IInventory : ValraTro._IInventory
    {
    }
}
