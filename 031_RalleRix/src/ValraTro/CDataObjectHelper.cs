/*
 * Writing new CDataObjectHelper() creates a CDataObjectHelperClass and returns it through this
 * interface, which adds nothing to _CDataObjectHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CDataObjectHelperClass))]
    [Guid("70362EF7-AAC8-482A-BA67-DD3DFF61D6ED")]
    [ComImport]
    public interface CDataObjectHelper : _CDataObjectHelper
    {
    }
}
