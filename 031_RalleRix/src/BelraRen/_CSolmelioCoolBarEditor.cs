/*
 * Declares the COM dual interface of an editor, whose single Display call the runtime forwards to
 * the COM object and whose result comes back as a bool.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace BelraRen
{
    [Guid("406F139B-68E5-4784-B872-649131039016")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CSolmelioCoolBarEditor
    {
        
        
        /// <summary>
        /// Optional lets callers omit SolmelioCoolBar and DesignerObject, and IDispatchConstant
        /// marks the default of DesignerObject as an IDispatch constant.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        bool Display([In] bool AllowSecurity, [In] [MarshalAs(UnmanagedType.Interface)] RalleRix.CUsers Users, [Optional] [In] [MarshalAs(UnmanagedType.Interface)] CControl SolmelioCoolBar, [Optional] [In] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] _IDesignerObject DesignerObject);
    }
}
