/*
 * Wraps a COM object with a Locate call and an EndLocate call. Locate takes an optional ID
 * marshaled as a VARIANT and returns a bool. EndLocate has no arguments or result. Both go to the
 * COM object by DispId.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("D0B5F02E-05FC-4E54-BF66-4785E43955D5")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class ISubSectionClass : _ISubSection, ISubSection
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        public virtual extern bool Locate(
            [In, MarshalAs(UnmanagedType.Struct), Optional] object ID
        );

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern void EndLocate();
    }
}
