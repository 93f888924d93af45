/*
 * Empty base of IBasicAddonInfo; with no CoClass, new cannot create it.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("216046E8-3EB7-5DFF-8604-E76206D98E60")]
    public interface _IBasicAddonInfo
    {
    }
}
