/*
 * CoClass-backed interface: `new TypeLibInfo()` creates a TypeLibInfoClass exposing _TypeLibInfo.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace TLI
{
    [CoClass(typeof(TypeLibInfoClass))]
    [Guid("8B217745-717D-11CE-AB5B-D41203C10000")]
    [ComImport]
    public interface TypeLibInfo : _TypeLibInfo
    {
    }
}
