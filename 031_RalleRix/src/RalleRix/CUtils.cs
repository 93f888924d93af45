/*
 * Lets new CUtils() create a CUtilsClass object whose members all come from _CUtils.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("0D742172-F1CF-4A8B-ABDC-6AEAEE8F9C91")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
