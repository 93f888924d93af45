/*
 * Declares the COM class wrapper. Constructing EmptyUserControlClass creates the object registered
 * under its class GUID, and the extern members forward calls to that object.
 */
namespace ComControlContainer
{
    using ComControlContainer;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComSourceInterfaces names the outgoing event interface as a null-terminated list. The
    /// runtime uses that interface to connect handlers added to KeyDown to the object's events.
    /// </summary>
    [ComImport, TypeLibType((short) 0x20), ClassInterface((short) 0), Guid("4A64E7D1-3BA7-4FC4-95E5-22570C2C683E"), ComSourceInterfaces("ComControlContainer.__EmptyUserControl\0")]
    public class EmptyUserControlClass : _EmptyUserControl, EmptyUserControl, __EmptyUserControl_Event
    {
        /// <summary>
        /// These methods use the same DispIds as the interface declarations, so late-bound calls
        /// through the class or an interface reach the same member.
        /// </summary>
        [DispId(0x6003_0003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddLicense([In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0004)]
        public virtual extern float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0005)]
        public virtual extern float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);
        [DispId(0x6003_0006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern float GetTextWidth([In, MarshalAs(UnmanagedType.BStr)] string str);
        public virtual extern event __EmptyUserControl_KeyDownEventHandler KeyDown;
    }
}
