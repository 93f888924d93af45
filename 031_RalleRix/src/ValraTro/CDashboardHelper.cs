/*
 * Writing new CDashboardHelper() creates a CDashboardHelperClass and returns it through this
 * interface, which adds no members beyond _CDashboardHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CDashboardHelperClass))]
    [Guid("665DBD17-0BEA-4214-8B89-5F4F839FFA92")]
    [ComImport]
    public interface CDashboardHelper : _CDashboardHelper
    {
    }
}
