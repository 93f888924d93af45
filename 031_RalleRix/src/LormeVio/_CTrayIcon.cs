/*
 * Declares the dual COM dispatch interface for a tray icon. LoadIcon takes a StdPicture, a picture
 * box window handle and an optional tooltip, ModifyIcon replaces the picture and tooltip, and
 * UnloadIcon removes the icon.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio
{
    [Guid("DA957D56-87E2-44E7-A231-1377B5297D77")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CTrayIcon
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void LoadIcon([In] [MarshalAs(UnmanagedType.Interface)] StdPicture Picture, [In] int PictureBoxHwnd, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string ToolTip);

        /// <summary>
        /// The result is marshalled as a VARIANT and comes back as object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ModifyIcon([In] [MarshalAs(UnmanagedType.Interface)] StdPicture Picture, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string ToolTip);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void UnloadIcon();
    }
}
