/*
 * Makes new CCache() create a CCacheClass, exposing the _CCache members and nothing else.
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
    /// The GUID is what a cast to CCache queries for.
    /// </summary>
    [CoClass(typeof(CCacheClass))]
    [Guid("EC0DB40F-5F10-45AE-8137-8500C9AF5B84")]
    [ComImport]
    public interface CCache : _CCache
    {
    }
}
