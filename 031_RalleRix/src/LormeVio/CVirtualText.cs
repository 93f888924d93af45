/*
 * Joins _CVirtualText, its event interface and _ISubclass in one COM interface, so new
 * CVirtualText() yields a CVirtualTextClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using PelbeVan;

namespace LormeVio
{
    [CoClass(typeof(CVirtualTextClass))]
    [Guid("3A816650-3517-4066-8287-967674F3C1B2")]
    [ComImport]
    public interface CVirtualText : _CVirtualText, __CVirtualText_Event, _ISubclass
    {
    }
}
