/*
 * Declares the dual COM dispatch interface for a tooltip bound to a control's window handle.
 * Create sets it up, and Show, Hide, Refresh, RefreshBoundingRect and Destroy then act on it
 * through the runtime callable wrapper.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio
{
    [Guid("D9427FD7-7835-4CAB-88AE-7877B79F22D6")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CTooltip
    {
        /// <summary>
        /// Only ControlHwnd and ToolTipText are required, and any other argument left out takes the
        /// default written in the signature. BackColor and ForeColor are OLE_COLOR values, and the
        /// bool result is returned to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        bool Create([In] int ControlHwnd, [In] [MarshalAs(UnmanagedType.BStr)] string ToolTipText, [In] [MarshalAs(UnmanagedType.BStr)] string Title = "", [In] bool Multiline = false, [In] ttStyleEnum Style = ttStyleEnum.TTStandard, [In] bool Centered = false, [In] [ComAliasName("stdole.OLE_COLOR")] uint BackColor = 2147483672U, [In] [ComAliasName("stdole.OLE_COLOR")] uint ForeColor = 2147483671U);

        /// <summary>
        /// ClearText defaults to false when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void Hide([In] bool ClearText = false);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void Show([In] [MarshalAs(UnmanagedType.BStr)] string NewText = "");

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void Destroy();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void Refresh();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        void RefreshBoundingRect();
    }
}
