/*
 * Makes a COM object usable from .NET as a class whose members have no C# bodies. The runtime
 * routes each extern method and each event accessor to that object. The Raise methods are called
 * by dispatch ID, and the eight events are connected through the source interface named in
 * ComSourceInterfaces. Parameters passed by ref are marshaled both ways, so a change the callee
 * makes reaches the caller.
 */
namespace RalleRix {
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

	/// <summary>
	/// Calling new on this class asks COM for the object whose class ID is the Guid below.
	/// ClassInterfaceType.None means no class interface is generated, so callers reach the members
	/// through the implemented interfaces.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("RalleRix.__CVBContainerEvents\0")]
	[Guid("046A2DB2-F327-4EA5-B822-36A1CDD0BD9D")]
	[ComImport()]
	public class CVBContainerEventsClass : _CVBContainerEvents, CVBContainerEvents, __CVBContainerEvents_Event {
		
		// Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030000)]
		public virtual extern void RaiseLoad();
        /// <summary>
        /// Cancel is marshaled in and out by reference. Whatever value the callee leaves in it is
        /// copied back into the caller's variable when the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030001)]
		public virtual extern void RaiseUnload([In, Out] ref short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030002)]
		public virtual extern void RaiseResize();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030003)]
		public virtual extern void RaiseActivate();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030004)]
		public virtual extern void RaiseKeyDown([In, Out] ref short KeyCode, [In, Out] ref short Shift);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030005)]
		public virtual extern void RaiseKeyPress([In, Out] ref short KeyAscii);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030006)]
		public virtual extern void RaiseKeyUp([In, Out] ref short KeyCode, [In, Out] ref short Shift);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030007)]
		public virtual extern void RaiseQueryUnload([In, Out] ref short Cancel, [In, Out] ref short UnloadMode);
        /// <summary>
        /// Adding or removing a handler is done by the runtime, which connects the delegate to the
        /// COM object's event source. No C# code runs in the accessors.
        /// </summary>
        public virtual extern event __CVBContainerEvents_LoadEventHandler Load;
        public virtual extern event __CVBContainerEvents_UnloadEventHandler Unload;
        public virtual extern event __CVBContainerEvents_ResizeEventHandler Resize;
        public virtual extern event __CVBContainerEvents_ActivateEventHandler Activate;
        public virtual extern event __CVBContainerEvents_KeyDownEventHandler KeyDown;
        public virtual extern event __CVBContainerEvents_KeyPressEventHandler KeyPress;
        public virtual extern event __CVBContainerEvents_KeyUpEventHandler KeyUp;
        public virtual extern event __CVBContainerEvents_QueryUnloadEventHandler QueryUnload;
	}
}
