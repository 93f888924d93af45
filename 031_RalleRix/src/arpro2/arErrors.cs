/*
 * Through the CoClass link, new arErrors() creates an arErrorsClass; the interface adds nothing to
 * IarErrors.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace arpro2
{
    [CoClass(typeof(arErrorsClass))]
    [Guid("5DAAEA85-D0BF-508D-93FA-A5847B3355C8")]
    [ComImport]
    public interface arErrors : IarErrors
    {
    }
}
