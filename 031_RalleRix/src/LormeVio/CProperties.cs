using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("A4D7304C-981B-5FAC-B85C-E4568D92444B")]
    public interface CProperties
    {
        object GetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Optional] object DefaultValue);
    }
}
