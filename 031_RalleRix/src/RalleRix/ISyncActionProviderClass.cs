/*
 * Wraps a COM object whose single Execute call takes a progress interface and returns a bool. The
 * call is forwarded to the COM object by DispId, and nothing is kept on the managed side.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("E0AEEF9C-C96E-43D8-AC06-B04B2AD6D902")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class ISyncActionProviderClass : _ISyncActionProvider, ISyncActionProvider
    {
        /// <summary>
        /// Progress is the LormeVio interface, not IExtendedProgress.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
    }
}
