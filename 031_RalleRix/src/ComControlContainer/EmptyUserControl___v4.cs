/*
 * Describes a hidden COM interface for a control's surface. It offers read-only IDispatch handles
 * to its controls and active control, a read-only Name, read-write colors, license registration,
 * scale conversion and text measuring. No InterfaceType is given, so the runtime treats it as dual
 * and calls members through vtable slots in declaration order. Moving, adding or removing a member
 * therefore shifts every later slot.
 */
using System;
using System.Runtime.InteropServices;
namespace ComControlContainer
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [Guid("856A7D6B-1EF8-46D2-947C-0C5D1B1B1658")]
    public interface EmptyUserControl___v4
    {
        [DispId(1745027072)]
        object UserControlControls {
            [return: MarshalAs(UnmanagedType.IDispatch)]
            [DispId(1745027072)]
            get;
        }

        [DispId(1610809347)]
        void AddLicense([In][MarshalAs(UnmanagedType.BStr)] string ProgID, [In][MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");

        [DispId(1745027074)]
        object ActiveControl {
            [DispId(1745027074)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }
        /// <summary>
        /// The setter and getter share one DispId because they are the two halves of one COM
        /// property.
        /// </summary>
        [DispId(1745027073)]
        int BackColor
        {
            [DispId(1745027073)]
            [param: In]
            set;
            [DispId(1745027073)]
            get;
        }

        [DispId(1610809348)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);

        [DispId(1610809349)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);

        [DispId(1610809350)]
        float GetTextWidth([In][MarshalAs(UnmanagedType.BStr)] string str);
        [DispId(1745027079)]
        int ForeColor {
            [DispId(1745027079)]
            [param: In]
            set;
            [DispId(1745027079)]
            get;
        }
        [DispId(1745027080)]
        string Name {
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(1745027080)]
            get;
        }
    }
}
