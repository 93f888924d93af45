/*
 * Lets C# write new CAddonDeveloper() to create CAddonDeveloperClass; its Guid repeats
 * _CAddonDeveloper's, so both names refer to one COM interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CAddonDeveloperClass))]
    [Guid("53903198-8A35-5BC5-8BC8-AF5CD2A1A056")]
    [ComImport]
    public interface CAddonDeveloper : _CAddonDeveloper, _IXMLSerializable, _IAddonDeveloper
    {
    }
}
