/*
 * Member-less COM interface with no CoClass, so it cannot be created with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("BFE7C152-0E96-5D7B-83F3-02F220A2BDF9")]
    public interface CFormAdvFeature
    {
    }
}
