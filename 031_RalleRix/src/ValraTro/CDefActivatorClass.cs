/*
 * Wraps a COM activator that takes objects through AddObject and raises an Activate event through
 * its COM source interface.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("99348BE7-779D-4935-8517-E544F0049A43")]
    [ComSourceInterfaces("ValraTro.__CDefActivator\0")]
    public class CDefActivatorClass : _CDefActivator, CDefActivator, __CDefActivator_Event {

        /// <summary>
        /// DeferredObject is marshalled as IDispatch. When ActivationDelay is omitted, C# passes
        /// 1000.
        /// </summary>
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddObject(
            [In()] 
            [MarshalAs(UnmanagedType.IDispatch)] 
            object DeferredObject, 
            [In()] 
            int ActivationDelay = 1000);
        /// <summary>
        /// The event is bound through ComSourceInterfaces, so adding a handler connects to the COM
        /// connection point.
        /// </summary>
        public virtual extern event __CDefActivator_ActivateEventHandler Activate;
    }
}
