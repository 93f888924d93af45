/*
 * Carries the same members, types and DispIds as the other EmptyUserControl interfaces under its
 * own GUID. A cast to it succeeds only when the COM object answers QueryInterface for that GUID.
 * Being dual by default, it maps members to vtable slots in declaration order, so the sequence
 * must stay as written.
 */
using System;
using System.Runtime.InteropServices;
namespace ComControlContainer
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [Guid("E8B01E2C-341E-459E-8443-5374A492D785")]
    public interface EmptyUserControl___v5
    {
        [DispId(1745027072)]
        object UserControlControls {
            [DispId(1745027072)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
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
        [DispId(1745027073)]
        int BackColor
        {
            [DispId(1745027073)]
            [param: In]
            set;
            [DispId(1745027073)]
            get;
        }
        /// <summary>
        /// FromScale and ToScale may be omitted; the defaults 3 and 1 are then sent.
        /// </summary>
        [DispId(1610809348)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);
        [DispId(1610809349)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);
        [DispId(1610809350)]
        float GetTextWidth([In][MarshalAs(UnmanagedType.BStr)] string str);
        /// <summary>
        /// One DispId covers both accessors, so late-bound callers see a single ForeColor property.
        /// </summary>
        [DispId(1745027079)]
        int ForeColor
        {
            [DispId(1745027079)]
            [param: In]
            set;
            [DispId(1745027079)]
            get;
        }
        [DispId(1745027080)]
        string Name {
            [DispId(1745027080)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
    }
}
