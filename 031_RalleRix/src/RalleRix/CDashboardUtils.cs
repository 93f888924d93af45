/*
 * COM interface over _CDashboardUtils with no members of its own; new CDashboardUtils() creates a
 * CDashboardUtilsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CDashboardUtilsClass))]
    [Guid("07D75FDB-7392-57A8-9678-A52E7DDDA577")]
    [ComImport]
    public interface CDashboardUtils : _CDashboardUtils
    {
    }
}
