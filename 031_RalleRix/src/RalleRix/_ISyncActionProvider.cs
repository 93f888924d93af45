/*
 * COM contract whose single Execute call receives an IProgress interface pointer and returns a
 * bool.
 */
namespace RalleRix
{
    using LormeVio;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("846E1DCC-54D2-4E30-BFF8-EE1772443465")]
    public interface _ISyncActionProvider
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] IProgress Progress);
    }
}
