/*
 * Declares no members; a reference can only be held, passed or cast.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("DDC08903-472F-5AF1-AA90-8C6C35700E07")]
    public interface _IObject
    {
    }
}
