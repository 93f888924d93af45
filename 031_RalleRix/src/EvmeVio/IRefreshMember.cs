/*
 * Declares no members, and with no CoClass, new cannot create it.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("B5C80E96-3787-50AD-A657-7268AF6D992B")]
    public interface IRefreshMember
    {
    }
}
