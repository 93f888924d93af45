/*
 * CoClass-backed interface: `new CUtils()` creates a CUtilsClass exposing _CUtils.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SydeTor
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("A3735805-2A87-49D1-8274-C26F7C83F5B3")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
