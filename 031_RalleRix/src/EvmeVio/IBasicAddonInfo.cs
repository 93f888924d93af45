/*
 * Adds nothing to _IBasicAddonInfo, itself memberless, and lacks a CoClass for new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("12855419-0996-56AF-BCC4-22A7C7CBB735")]
    public interface IBasicAddonInfo : _IBasicAddonInfo
    {
    }
}
