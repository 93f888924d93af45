/*
 * Imported COM interface over _CResourcesHelper; with no CoClass, it cannot be constructed with
 * new.
 */
using System.Runtime.InteropServices;

namespace RalleRix
{
    [Guid("61CA9576-1057-40B2-B584-786AC5BC78FB")]
    [ComImport]
    public interface CResourcesHelper : _CResourcesHelper
    {
    }
}
