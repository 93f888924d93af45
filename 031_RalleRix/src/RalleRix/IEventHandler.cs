using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("488498BB-CC5B-5DB7-88E8-6128C330E66E")]
    public interface IEventHandler
    {
    }
}
