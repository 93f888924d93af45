/*
 * Empty imported COM interface that is identified only by its GUID and has no CoClass.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("8BEC5BC2-A920-5F92-A8E6-AAFEDF51454B")]
    public interface CSyncRelationObject
    {
    }
}
