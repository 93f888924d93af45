/*
 * Get-only COM item: a VARIANT ID and a BSTR Value.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("9C367057-820E-5562-BECA-2C86077F8CFF")]
    public interface IDataSourceItem
    {
        /// <summary>
        /// UnmanagedType.Struct means VARIANT; check the runtime type of ID.
        /// </summary>
        object ID { [return: MarshalAs(UnmanagedType.Struct)] get; }
        string Value { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
