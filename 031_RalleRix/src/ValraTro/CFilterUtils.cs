/*
 * Writing new CFilterUtils() creates a CFilterUtilsClass and returns it through this interface,
 * which adds nothing to _CFilterUtils.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CFilterUtilsClass))]
    [Guid("1A4369DE-EDD6-4FD6-8160-87915839E280")]
    [ComImport]
    public interface CFilterUtils : _CFilterUtils
    {
    }
}
