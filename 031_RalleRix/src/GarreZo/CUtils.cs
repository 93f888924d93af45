/*
 * Lets new CUtils() create a CUtilsClass, reached only through the _CUtils members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("9DF22490-3480-4C9B-92C6-A35DC5340223")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
