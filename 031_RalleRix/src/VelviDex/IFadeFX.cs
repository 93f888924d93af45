/*
 * Declares an empty COM interface. Casting an object to it queries that object for this GUID.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VelviDex
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("C2AF8F2C-8A8B-52E2-BE4F-146DF70822C1")]
    public interface IFadeFX
    {
    }
}
