/*
 * Lets new CSortHelper() activate a CSortHelperClass, used through the inherited _CSortHelper
 * members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CSortHelperClass))]
    [Guid("D7F18CE2-D52D-509A-943B-4B6232106814")]
    [ComImport]
    public interface CSortHelper : _CSortHelper
    {
    }
}
