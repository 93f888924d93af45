/*
 * An empty ComImport interface; callers can cast to it but can invoke nothing.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("5EE393E8-A743-560E-8A32-F2F72FCA6C33")]
    public interface _IView
    {
    }
}
