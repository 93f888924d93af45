/*
 * Imported COM interface over _CQuery; its CoClass attribute lets new CQuery() create a
 * CQueryClass.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("4595F641-A6D7-502F-8773-429EF12D8A4B")]
    [CoClass(typeof(CQueryClass))]
    public interface CQuery : _CQuery
    {
    }
}
