/*
 * Lets new CAscii85() create a CAscii85Class instance behind the _CAscii85 interface.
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
    /// Without the CoClass attribute, constructing this interface with new would not compile.
    /// </summary>
    [CoClass(typeof(CAscii85Class))]
    [Guid("2D6FA332-582D-47D1-8861-36CF9744E633")]
    [ComImport]
    public interface CAscii85 : _CAscii85
    {
    }
}
