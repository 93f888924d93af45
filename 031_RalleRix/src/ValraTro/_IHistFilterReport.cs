/*
 * Declares a COM interface with two parameterless calls, ShowForm and LoadParams. Both are
 * implemented by the COM object and return nothing, so any state they share lives on that object.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    [ComConversionLoss, Guid("2AC5CBE1-28C1-4C4E-A57B-5E462CD211C2"), TypeLibType((short) 0x10d0), ComImport]
    public interface _IHistFilterReport
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030010)]
        void ShowForm();
        [DispId(0x60030011), MethodImpl(MethodImplOptions.InternalCall)]
        void LoadParams();
    }
}
