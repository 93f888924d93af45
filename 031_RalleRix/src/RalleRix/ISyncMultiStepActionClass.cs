/*
 * Wraps a COM object whose Execute call takes a progress interface and a step number as an int and
 * returns a bool. The call goes to the COM object by DispId.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("C3685F6E-571C-4D2B-8E6D-F97C2CEBC3F0")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class ISyncMultiStepActionClass : _ISyncMultiStepAction, ISyncMultiStepAction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern bool Execute(
            [In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress,
            [In] int Step
        );
    }
}
