/*
 * Declares a dispatch-only COM interface with one Activate callback, plus a .NET delegate with
 * identical parameters so a managed method can be bound to the same call shape.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    [InterfaceType((short) 2), Guid("185096B3-E693-434B-99A5-B5A441295FE5"), TypeLibType((short) 0x1090), ComImport]
    public interface __CDefActivator
    {
        /// <summary>
        /// Remove is in/out, so the handler can send a flag back to whoever raised Activate.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Activate([In, MarshalAs(UnmanagedType.IDispatch)] object DeferredObject, [In] int ActivationCount, [Out, In] ref bool Remove);
    }
    /// <summary>
    /// ComVisible(false) keeps this delegate out of what COM clients see, so only managed code uses
    /// it.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CDefActivator_ActivateEventHandler([MarshalAs(UnmanagedType.IDispatch), In] object DeferredObject, [In] int ActivationCount, [Out, In] ref bool Remove);
}
