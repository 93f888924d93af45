/*
 * Lets new IActionSet() create IActionSetClass; every callable member is inherited from
 * _IActionSet.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IActionSetClass))]
    [Guid("E1B60889-60A4-4847-9462-16253F5941BD")]
    [ComImport]
    public interface IActionSet : _IActionSet
    {
    }
}
