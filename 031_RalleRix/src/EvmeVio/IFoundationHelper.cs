/*
 * Declares no members and has no CoClass, so new cannot create it.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("AB32178B-9B47-5FC7-A489-036BE9801691")]
    public interface IFoundationHelper
    {
    }
}
