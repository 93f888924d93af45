/*
 * Wraps a creatable COM coclass, as TypeLibType FCanCreate marks it. GetSubSteps returns an int
 * and GetName returns a BSTR name.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("1DAC373D-1FAD-4008-B2F1-EE0E4FD52C9B")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class ISyncMultiStepActionExClass : _ISyncMultiStepActionEx, ISyncMultiStepActionEx
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        public virtual extern int GetSubSteps([In, Out] ref int Step);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetName();
    }
}
