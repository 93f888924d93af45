/*
 * Makes new CBusinessObjectUtils() create a CBusinessObjectUtilsClass, used through the members of
 * _CBusinessObjectUtils.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CBusinessObjectUtilsClass))]
    [Guid("76766D37-63F0-4BAD-A250-381F6A7F6A4A")]
    [ComImport]
    public interface CBusinessObjectUtils : _CBusinessObjectUtils
    {
    }
}
