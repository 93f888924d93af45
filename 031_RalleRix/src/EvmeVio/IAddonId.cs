/*
 * new IAddonId() creates an IAddonIdClass; members come from _IAddonId.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IAddonIdClass))]
    [Guid("8CF14D55-B003-4449-8C8B-D3548C6204F7")]
    [ComImport]
    public interface IAddonId : _IAddonId
    {
    }
}
