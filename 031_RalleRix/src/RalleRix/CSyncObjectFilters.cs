/*
 * COM interface over _CSyncObjectFilters; new CSyncObjectFilters() creates a
 * CSyncObjectFiltersClass through the CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SysaFen;

namespace RalleRix
{
    [CoClass(typeof(CSyncObjectFiltersClass))]
    [Guid("2A2F4360-0C99-4DCE-A728-B9FBA51879FB")]
    [ComImport]
    public interface CSyncObjectFilters : _CSyncObjectFilters
    {
    }
}
