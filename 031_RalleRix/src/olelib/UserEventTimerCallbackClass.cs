/*
 * Wraps a COM callback object whose single method receives a timer's ID and elapse; that ID
 * matches the one SetUserEventTimer writes into puUserEventTimerID.
 */
namespace olelib {
    using System.Runtime.InteropServices;

    [ComImportAttribute()]
    [GuidAttribute("15FFFD13-5140-41B8-B89A-C8D5759CD2B2")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class UserEventTimerCallbackClass : IUserEventTimerCallback, UserEventTimerCallback {
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UserEventTimerProc([InAttribute()] int uUserEventTimerID, [InAttribute()] int uTimerElapse);
    }
}
