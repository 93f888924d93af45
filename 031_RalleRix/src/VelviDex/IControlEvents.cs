/*
 * Declares a COM interface with one string property, Tag1, which is marshaled as a BSTR both when
 * it is read and when it is assigned.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VelviDex
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("C5FFB3B6-166D-533D-A4E0-1B87CB5DBD43")]
    public interface IControlEvents
    {
        string Tag1 { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    }
}
