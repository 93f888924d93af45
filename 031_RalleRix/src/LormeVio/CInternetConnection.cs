/*
 * Constructing this interface creates a CInternetConnectionClass COM object; all operations come
 * from the inherited _CInternetConnection.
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
    /// The CoClass link is what makes new on an interface legal.
    /// </summary>
    [CoClass(typeof(CInternetConnectionClass))]
    [Guid("4F89AB5E-8479-4A56-A1DA-01F07A04BFF8")]
    [ComImport]
    public interface CInternetConnection : _CInternetConnection
    {
    }
}
