/*
 * new CFieldBinder() creates a CFieldBinderClass; every member comes from _CFieldBinder and none
 * are added here.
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
    /// Changing this GUID changes which COM interface casts request.
    /// </summary>
    [CoClass(typeof(CFieldBinderClass))]
    [Guid("E309FCE4-2E57-484E-9047-A3EEA10A75BA")]
    [ComImport]
    public interface CFieldBinder : _CFieldBinder
    {
    }
}
