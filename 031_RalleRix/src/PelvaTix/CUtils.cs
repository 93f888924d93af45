/*
 * Lets C# write new CUtils() to create CUtilsClass and call it through the members of _CUtils.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace PelvaTix
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("A4E69C04-5599-44FE-905B-6D5D1E1B1BE0")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
