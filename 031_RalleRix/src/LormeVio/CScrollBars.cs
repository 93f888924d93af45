/*
 * Creatable through CScrollBarsClass, and also typed as PelbeVan._ISubclass and
 * __CScrollBars_Event.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CScrollBarsClass))]
    [Guid("D06501F8-B2E5-4E8D-88DA-05214880130C")]
    [ComImport]
    public interface CScrollBars : _CScrollBars, __CScrollBars_Event, PelbeVan._ISubclass
    {
    }
}
