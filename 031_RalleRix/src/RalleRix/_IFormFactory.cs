/*
 * COM factory contract that creates a container for a FormType, with an optional owner passed by
 * reference as IDispatch. It also registers a license key for a ProgID and exposes the MDI scale
 * height and width as read-only floats.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    [ComImport, Guid("DD02B5A6-9ADA-4008-B5C0-4E7455A05A8E"), TypeLibType((short) 0x10d0)]
    public interface _IFormFactory
    {
        /// <summary>
        /// The new container comes back as an IVBContainer interface pointer.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IVBContainer GetNewForm([In] FormType FormType, [Optional, In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Owner);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        void AddLicense([In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");
        float MDIScaleHeight { get; }
        float MDIScaleWidth { get; }
    }
}
