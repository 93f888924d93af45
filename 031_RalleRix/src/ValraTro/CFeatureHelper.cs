/*
 * Writing new CFeatureHelper() creates a CFeatureHelperClass and returns it through this
 * interface, which adds nothing to _CFeatureHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CFeatureHelperClass))]
    [Guid("395FFE6C-F4EB-4FE7-92E5-2790E04E146D")]
    [ComImport]
    public interface CFeatureHelper : _CFeatureHelper
    {
    }
}
