/*
 * Declares a managed wrapper for a COM tray icon object whose extern methods forward to the COM
 * implementation by dispatch ID. LoadIcon takes a StdPicture, a picture box window handle and an
 * optional tooltip, and ModifyIcon takes a new picture and tooltip.
 */
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio
{
    /// <summary>
    /// ModifyIcon's result is marshaled from a VARIANT into object, so callers must check its
    /// runtime type themselves.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("8D5561D8-89EF-4E00-AB96-426FB769239F")]
    public class CTrayIconClass : _CTrayIcon, CTrayIcon
    {
        /// <summary/>
        [DispId(0x60030001)]
        public virtual extern void LoadIcon([In, MarshalAs(UnmanagedType.Interface)] StdPicture Picture, [In] int PictureBoxHwnd, [In, Optional, MarshalAs(UnmanagedType.BStr)] string ToolTip);
        /// <summary/>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60030002)]
        public virtual extern object ModifyIcon([In, MarshalAs(UnmanagedType.Interface)] StdPicture Picture, [In, Optional, MarshalAs(UnmanagedType.BStr)] string ToolTip);
        /// <summary/>
        [DispId(0x60030003)]
        public virtual extern void UnloadIcon();
    }
}
