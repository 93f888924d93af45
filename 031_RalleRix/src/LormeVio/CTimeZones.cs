/*
 * Memberless COM interface without a CoClass, usable only as a cast target.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("30806834-7D8A-54F2-9728-3B21979DEB96")]
    public interface CTimeZones
    {
    }
}
