/*
 * COM interface over _CSyncDataFilters with no members of its own; the CoClass attribute makes new
 * CSyncDataFilters() create a CSyncDataFiltersClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SysaFen;
using EvmeVio;

namespace RalleRix
{
    [CoClass(typeof(CSyncDataFiltersClass))]
    [Guid("52A5429B-8E35-4EBF-B445-A82AF64D1B4C")]
    [ComImport]
    public interface CSyncDataFilters : _CSyncDataFilters
    {
    }
}
