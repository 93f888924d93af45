/*
 * Constructing CConversion with new creates the COM class CConversionClass, reached through
 * _CConversion.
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
    /// Keep the GUID fixed; casts query COM by it.
    /// </summary>
    [CoClass(typeof(CConversionClass))]
    [Guid("3232224D-A98D-4DDC-A699-1A6312E7CACF")]
    [ComImport]
    public interface CConversion : _CConversion
    {
    }
}
