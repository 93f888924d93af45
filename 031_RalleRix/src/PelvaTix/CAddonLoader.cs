/*
 * Lets new CAddonLoader() create CAddonLoaderClass; the Guid repeats _CAddonLoader's, so both
 * names refer to one COM interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CAddonLoaderClass))]
    [Guid("52225817-C000-59A3-9DC9-1BFF6E9C8A2C")]
    [ComImport]
    public interface CAddonLoader : _CAddonLoader, _IAddonLoader
    {
    }
}
