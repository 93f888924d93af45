/*
 * Writing new CACopyHelper() creates the CACopyHelperClass coclass and returns it as this
 * interface, which adds nothing to _CACopyHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CACopyHelperClass))]
    [Guid("9773B3D9-051A-4E89-B44F-1549826C4971")]
    [ComImport]
    public interface CACopyHelper : _CACopyHelper
    {
    }
}
