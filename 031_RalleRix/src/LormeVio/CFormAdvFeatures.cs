/*
 * Creatable collection interface: new CFormAdvFeatures() makes a CFormAdvFeaturesClass, and
 * foreach iterates it through IEnumerable.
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
    /// Unlike CFormAdvFeature, this has a CoClass, so it can be constructed directly.
    /// </summary>
    [CoClass(typeof(CFormAdvFeaturesClass))]
    [Guid("62D644FF-5F3D-43D9-B532-8AF0F9C11BA4")]
    [ComImport]
    public interface CFormAdvFeatures : _CFormAdvFeatures, IEnumerable
    {
    }
}
