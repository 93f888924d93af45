/*
 * COM interface IResources over _IResources; new IResources() creates an IResourcesClass object
 * through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(IResourcesClass))]
    [Guid("BA052D89-4BA5-4DDA-ADF4-39226544E8DA")]
    [ComImport]
    public interface IResources : _IResources
    {
    }
}
