/*
 * Wrapper interface so that new CClipboard() activates a CClipboardClass and returns it with the
 * _CClipboard members.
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
    /// Declares no members itself.
    /// </summary>
    [CoClass(typeof(CClipboardClass))]
    [Guid("67CAC021-F385-4914-B327-1558B45FF598")]
    [ComImport]
    public interface CClipboard : _CClipboard
    {
    }
}
