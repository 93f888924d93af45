/*
 * new CBase64() yields a CBase64Class, whose Encode and Decode pass strings as BSTRs.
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
    /// Adds no members of its own beyond _CBase64.
    /// </summary>
    [CoClass(typeof(CBase64Class))]
    [Guid("460871D9-3909-40E7-96C6-E2187B26ED9C")]
    [ComImport]
    public interface CBase64 : _CBase64
    {
    }
}
