/*
 * COM contract whose Locate takes an optional ID as a VARIANT and returns a bool, while EndLocate
 * takes no arguments.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("1001CCC1-B22C-4967-AE5E-E1F85B794993"), TypeLibType((short) 0x10d0)]
    public interface _ISubSection
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        bool Locate([In, Optional, MarshalAs(UnmanagedType.Struct)] object ID);
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        void EndLocate();
    }
}
