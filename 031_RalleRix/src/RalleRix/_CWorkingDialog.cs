/*
 * COM contract for a working dialog: Display takes its text as a BSTR, and Hide takes no
 * arguments.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("AA33FB7D-B4A7-4C1B-B419-A69522EDD8B0"), TypeLibType((short) 0x10d0)]
    public interface _CWorkingDialog
    {
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        void Display([In, MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        void Hide();
    }
}
