/*
 * Declares no members; it only adds an IID to CAddonDeveloper's base interfaces.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace PelvaTix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("C9028F0D-707D-5D86-90C5-C3C878F4C521")]
    public interface _IAddonDeveloper
    {
    }
}
