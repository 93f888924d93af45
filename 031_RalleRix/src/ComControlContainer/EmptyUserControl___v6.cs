/*
 * Repeats the member set of the other EmptyUserControl interfaces under a separate GUID, reached
 * by casting a COM object that answers for it. The runtime treats it as dual and binds each member
 * to a vtable slot by declaration order. Any reordering, addition or removal therefore changes
 * which COM method a call reaches.
 */
using System;
using System.Runtime.InteropServices;
namespace ComControlContainer
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [Guid("70C4DD7B-E26F-478D-979B-A031E340E091")]
    public interface EmptyUserControl___v6
    {
        [DispId(1745027072)]
        object UserControlControls {
            [return: MarshalAs(UnmanagedType.IDispatch)]
            [DispId(1745027072)]
            get;
        }

        /// <summary>
        /// LicenseKey may be left out by callers, so only ProgID is required.
        /// </summary>
        [DispId(1610809347)]
        void AddLicense([In][MarshalAs(UnmanagedType.BStr)] string ProgID, [In][MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");

        [DispId(1745027074)]
        object ActiveControl {
            [return: MarshalAs(UnmanagedType.IDispatch)]
            [DispId(1745027074)]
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

        [DispId(1610809348)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);

        [DispId(1610809349)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);

        [DispId(1610809350)]
        float GetTextWidth([In][MarshalAs(UnmanagedType.BStr)] string str);
        [DispId(1745027079)]
        int ForeColor
        {
            [DispId(1745027079)]
            [param: In]
            set;
            [DispId(1745027079)]
            get;
        }
        /// <summary>
        /// Name has only a getter, so code that assigns it does not compile.
        /// </summary>
        [DispId(1745027080)]
        string Name {
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(1745027080)]
            get;
        }
    }
}
