/*
 * Imported COM interface exposing two read-only strings, Member and Description; with no CoClass,
 * it cannot be created with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("7A34B44D-36B7-52CC-A46A-7880F9167D0B")]
    public interface CCustomPermission
    {
        string Member { get; }
        string Description { get; }
    }
}
