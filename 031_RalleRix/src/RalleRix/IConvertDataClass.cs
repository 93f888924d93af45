/*
 * Wraps a COM object whose Convert call takes no arguments and reports its outcome as a bool,
 * forwarded by the runtime under its DispId.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("34B29EDA-37B6-403B-8420-45954EE7CD9B")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class IConvertDataClass : _IConvertData, IConvertData
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        public virtual extern bool Convert();
    }
}
