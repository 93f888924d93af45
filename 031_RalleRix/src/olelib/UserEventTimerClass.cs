/*
 * Wraps a COM user-event timer. SetUserEventTimer registers a timer and writes its ID into
 * puUserEventTimerID. That ID, given with the same hwnd, is what KillUserEventTimer and
 * GetUserEventTimerElapsed take afterwards.
 */
namespace olelib {
    using System.Runtime.InteropServices;    

    [ComImportAttribute()]
    [GuidAttribute("864A1288-354C-4D19-9D68-C2742BB14997")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class UserEventTimerClass : IUserEventTimer, UserEventTimer {
        /// <summary>
        /// puUserEventTimerID is in and out, so its starting value is sent too. The callback
        /// travels as a COM interface pointer, and its UserEventTimerProc later receives the
        /// resulting ID.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetUserEventTimer([InAttribute()] int hwnd, [InAttribute()] int uCallbackMessage, [InAttribute()] int uTimerElapse, [InAttribute()] [MarshalAs(UnmanagedType.Interface)] UserEventTimerCallback pUserEventTimerCallback, [InAttribute()] [OutAttribute()] ref int puUserEventTimerID);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void KillUserEventTimer([InAttribute()] int hwnd, [InAttribute()] int uUserEventTimerID);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetUserEventTimerElapsed([InAttribute()] int hwnd, [InAttribute()] int uUserEventTimerID);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InitTimerTickInterval([InAttribute()] int uTimerTickIntervalMs);
    }
}
