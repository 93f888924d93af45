/*
 * Declares a hidden dual interface with only the four methods of the control surface. It uses the
 * DispIds those methods carry in the EmptyUserControl___v4 to v6 interfaces.
 */
using System;
using System.Runtime.InteropServices;
namespace ComControlContainer
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("4A46CB1D-E041-45D7-8178-80623DED732C")]
    public interface _EmptyUserControl
    {
        [DispId(1610809347)]
        void AddLicense([In][MarshalAs(UnmanagedType.BStr)] string ProgID, [In][MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");
        /// <summary>
        /// Because the interface is dual, method order sets the vtable slots, so this order must be
        /// kept.
        /// </summary>
        [DispId(1610809348)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);
        [DispId(1610809349)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);
        [DispId(1610809350)]
        float GetTextWidth([In][MarshalAs(UnmanagedType.BStr)] string str);
    }
}
