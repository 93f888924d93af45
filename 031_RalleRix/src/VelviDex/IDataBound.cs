/*
 * Names _IDataBound under its own COM GUID, and new IDataBound() creates an IDataBoundClass
 * object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [CoClass(typeof(IDataBoundClass))]
    [Guid("643B7D2B-9D4B-4A3A-B7FD-0EC86DC6D220")]
    [ComImport]
    public interface IDataBound : _IDataBound
    {
    }
}
