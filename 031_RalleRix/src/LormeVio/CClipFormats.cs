/*
 * new CClipFormats() returns a CClipFormatsClass that foreach can walk, though each element
 * arrives as object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;
using stdole;
using System.CodeDom.Compiler;
using System.Security.Permissions;
using Microsoft.Win32;
using System.Collections;
using System.Reflection;

namespace LormeVio
{
    /// <summary>
    /// IEnumerable gives no element type, so cast items before use.
    /// </summary>
    [CoClass(typeof(CClipFormatsClass))]
    [Guid("03289FA1-1E0E-40A1-88EC-147ADCAE76C0")]
    [ComImport]
    public interface CClipFormats : _CClipFormats, IEnumerable
    {
    }
}
