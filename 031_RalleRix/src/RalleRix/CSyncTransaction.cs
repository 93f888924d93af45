/*
 * Empty imported COM interface that is identified only by its GUID and has no CoClass.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("B33938E0-0369-50BD-AE1F-06D2658F3FD1")]
    public interface CSyncTransaction
    {
    }
}
