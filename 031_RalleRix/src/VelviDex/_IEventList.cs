/*
 * Declares an empty COM interface. Casting an object to it queries that object for this GUID.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VelviDex
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("5054ECFE-659B-5635-91E6-96684B9DBB1C")]
    public interface _IEventList
    {
    }
}
