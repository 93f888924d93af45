/*
 * Declares an empty COM-imported interface, identified only by its GUID, with no callable members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace BelraRen
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("A0360892-77B9-5598-9D05-8C35A35346CD")]
    public interface CScriptObjects
    {
    }
}
