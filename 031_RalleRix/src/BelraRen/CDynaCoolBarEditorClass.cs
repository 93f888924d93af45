/*
 * Wraps a creatable COM editor whose Display call the runtime forwards to the COM object. The
 * object's outgoing DisplayEventEditor notification is surfaced as a .NET event.
 */
namespace BelraRen
{
    using RalleRix;
    using EvmeVio;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComSourceInterfaces names the source interface that the runtime connects to when a handler
    /// is attached to the event.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("BelraRen.__CDynaCoolBarEditor\0"), Guid("380A74C4-7D09-4422-B58B-2A172E0FFBD4"), ClassInterface(ClassInterfaceType.None)]
    public class CDynaCoolBarEditorClass : _CDynaCoolBarEditor, CDynaCoolBarEditor, __CDynaCoolBarEditor_Event
    {
        /// <summary>
        /// AllowSecurity and Users are required. The control and the designer object may be
        /// omitted.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Display([In] bool AllowSecurity, [MarshalAs(UnmanagedType.Interface), In] CUsers Users, [Optional, MarshalAs(UnmanagedType.Interface), In] CControl DynaCoolBar, [Optional, MarshalAs(UnmanagedType.Interface), In, IDispatchConstant] _IDesignerObject DesignerObject);
        public virtual extern event __CDynaCoolBarEditor_DisplayEventEditorEventHandler DisplayEventEditor;
    }
}
