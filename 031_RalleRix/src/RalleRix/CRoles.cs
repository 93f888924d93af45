/*
 * Imported COM interface over _CRoles; with no CoClass, it cannot be created with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("14DADC3C-B6EC-50A7-8781-70323F3042BB")]
    public interface CRoles : _CRoles
    {
    }
}
