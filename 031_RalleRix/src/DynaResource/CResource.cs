/*
 * new CResource() creates a CResourceClass; every member comes from _CResource.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace DynaResource
{
    [CoClass(typeof(CResourceClass))]
    [Guid("38D1A562-9AE9-492D-BF4C-950F1AD2A08B")]
    [ComImport]
    public interface CResource : _CResource
    {
    }
}
