/*
 * Wraps a COM factory that hands out new form containers, registers a license under a ProgID, and
 * reports MDI scale sizes. The managed side holds no fields, so every call goes straight to the
 * COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("AA104975-83F4-4B49-9DC8-EB34EC4A5204")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class IFormFactoryClass : _IFormFactory, IFormFactory
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IVBContainer GetNewForm(
            [In] FormType FormType,
            [In, Out, Optional, MarshalAs(UnmanagedType.IDispatch)] ref object Owner
        );

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        public virtual extern void AddLicense(
            [In, MarshalAs(UnmanagedType.BStr)] string ProgID,
            [In, MarshalAs(UnmanagedType.BStr)] string LicenseKey = ""
        );
        /// <summary>
        /// These are read-only, and each read is an extern call into the COM object with nothing
        /// cached.
        /// </summary>
        public virtual extern float MDIScaleHeight { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern float MDIScaleWidth { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
