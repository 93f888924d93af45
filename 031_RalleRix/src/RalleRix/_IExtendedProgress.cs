/*
 * COM progress contract: callers set the overall step count, the current step's sub-step count and
 * its internal name, and report each finished action as an object.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("AE0A96A9-1181-429D-9CFD-31EB30781AEA")]
    public interface _IExtendedProgress
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        void SetStepsCount([In] int SubStepsCounts);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        void SetCurrentStepSubStepsCount([In] int SubStepsCounts);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        void SetStepInternalName([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Action crosses as a plain IDispatch pointer, so any automation object can be passed.
        /// </summary>
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        void ActionComplete([In, MarshalAs(UnmanagedType.IDispatch)] object Action);
    }
}
