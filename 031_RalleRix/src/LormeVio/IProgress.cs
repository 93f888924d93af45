/*
 * COM interface IProgress over _IProgress; new IProgress() creates an IProgressClass object
 * through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(IProgressClass))]
    [Guid("CBAD930B-A13D-48E1-8C0B-8E2098EB9B9C")]
    [ComImport]
    public interface IProgress : _IProgress
    {
    }
}
