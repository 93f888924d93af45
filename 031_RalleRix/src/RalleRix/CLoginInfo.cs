using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("7D77235A-94DE-587F-B189-8EBC556B6B2A")]
    public interface CLoginInfo
    {
    }
}
