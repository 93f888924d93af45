/*
 * Lets new CAddons() create CAddonsClass, and because the interface extends IEnumerable, the
 * object can be walked with foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CAddonsClass))]
    [Guid("6C1BB0EA-EFBB-4355-BBFA-6C3FEED14BCC")]
    [ComImport]
    public interface CAddons : _CAddons, _IAddons, System.Collections.IEnumerable
    {
    }
}
