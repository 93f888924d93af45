/*
 * Imports a COM class that both takes calls and raises events. ComSourceInterfaces names the
 * outgoing interface, and the runtime turns a handler added to ShowStructure into a
 * connection-point subscription on the COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{

  /// <summary>
  ///The CoClass ISegmentAddWizClass.
  ///</summary>
  [ComImport()]
  [Guid("6ACE4A3F-2B07-410B-B5B3-CE7C1312748E")]
  [ClassInterface(ClassInterfaceType.None)]
  [ComSourceInterfaces(typeof(ValraTro.__ISegmentAddWiz))]
  public class ISegmentAddWizClass : ValraTro._ISegmentAddWiz, ValraTro.ISegmentAddWiz, ValraTro.__ISegmentAddWiz_Event
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809344)]
    public virtual extern void Display();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809345)]
    public virtual extern void InitializeWiz();

    /// <summary>
    /// TreeView is an IDispatch passed by reference, so the caller gets back whatever late-bound
    /// object the COM side writes into it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809346)]
    public virtual extern void GetTreeViewObject([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object TreeView);

    /// <summary>
    /// Returns void, so no changed state is reported back through this call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809347)]
    public virtual extern void HasChanged();

        /// <summary>
        /// Adding or removing a handler subscribes to or unsubscribes from the COM source
        /// interface, and handlers run when the COM object fires the event.
        /// </summary>
        public virtual extern event __ISegmentAddWiz_ShowStructureEventHandler ShowStructure;
  }
}
