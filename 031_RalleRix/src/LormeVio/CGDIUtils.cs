/*
 * new CGDIUtils() activates a CGDIUtilsClass and hands it back as this interface, which exposes
 * only _CGDIUtils.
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
    /// No members are declared here.
    /// </summary>
    [CoClass(typeof(CGDIUtilsClass))]
    [Guid("ADDF8C95-05CB-48DF-A031-0C9B180ECAE3")]
    [ComImport]
    public interface CGDIUtils : _CGDIUtils
    {
    }
}
