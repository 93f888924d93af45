/*
 * No CoClass, so new IProperties() won't compile; members come from _IProperties.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [Guid("2A5D4C6E-3F1B-4E0A-9C7D-8B6E5F4A3D21")]
    [ComImport]
    public interface IProperties : _IProperties
    {
    }
}
