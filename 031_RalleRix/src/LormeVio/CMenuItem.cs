/*
 * Member interface with a read-only Value and no CoClass.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("F19CEC6E-18F5-5929-A5CF-9C47A60B8F17")]
    public interface CMenuItem
    {
        /// <summary>
        /// Returned as a BSTR; there is no setter.
        /// </summary>
        string Value { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
