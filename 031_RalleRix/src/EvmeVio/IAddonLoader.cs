/*
 * new IAddonLoader() creates an IAddonLoaderClass; its members are those of _IAddonLoader.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IAddonLoaderClass))]
    [Guid("9A0C100F-160D-414D-9831-4A472FB8C1B8")]
    [ComImport]
    public interface IAddonLoader : _IAddonLoader
    {
    }
}
