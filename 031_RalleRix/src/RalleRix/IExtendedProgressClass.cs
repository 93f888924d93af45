/*
 * Exposes to managed code a COM object that takes progress reports: step and sub-step counts, a
 * step's internal name, and notice that an action has finished. Every member is extern and is
 * forwarded to the COM object under its DispId.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("7C5C1214-D56F-4D27-AEF7-E2D31845DC5C")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class IExtendedProgressClass : _IExtendedProgress, IExtendedProgress
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        public virtual extern void SetStepsCount([In] int SubStepsCounts);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern void SetCurrentStepSubStepsCount([In] int SubStepsCounts);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        public virtual extern void SetStepInternalName(
            [In, MarshalAs(UnmanagedType.BStr)] string Name
        );

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        public virtual extern void ActionComplete([In, MarshalAs(UnmanagedType.IDispatch)] object Action);
    }
}
