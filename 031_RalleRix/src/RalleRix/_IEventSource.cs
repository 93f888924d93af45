/*
 * Declares a COM interface with no members, known only by its GUID.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("0F9CCBC8-2BC6-52E7-B616-904BBD2928D4")]
    public interface _IEventSource
    {
    }
}
