/*
 * new IAddon() creates an IAddonClass exposing the _IAddon members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IAddonClass))]
    [Guid("09070ED1-B5AD-4D93-86A8-036248DD6733")]
    [ComImport]
    public interface IAddon : _IAddon
    {
    }
}
