using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace PelvaTix
{
    /// <summary>
    /// Interface de delegação de sinalização do evento DisplayBrowser
    /// </summary>
    [ComImport, Guid("C0D53C1F-BBA5-4639-8A4C-8C4B04B82EE7")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface __CPubBrowserHelper
    {
        /// <summary>
        /// PreserveSig keeps the raw dispatch signature with no HRESULT-to-exception translation.
        /// The DispIds 1 and 2 must match the event source's outgoing interface.
        /// </summary>
        [DispId(1)][MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] void DisplayBrowser();
        [DispId(2)][MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] void DisplayVideo();
    }

    /// <summary>
    /// Evento Display Browser
    /// </summary>
    [ComVisible(false)]
    public delegate void __CPubBrowserHelper_DisplayBrowserEventHandler();

    /// <summary>
    /// Evento Display Video
    /// </summary>
    [ComVisible(false)]
    public delegate void __CPubBrowserHelper_DisplayVideoEventHandler();
}
