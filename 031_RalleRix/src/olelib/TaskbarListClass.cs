/*
 * Wraps a COM taskbar-list object whose methods forward to native code. HrInit is called once
 * before the tab methods, and each tab method identifies a window by a 32-bit int handle.
 */
namespace olelib {
    using System.Runtime.InteropServices;    

    /// <summary>
    /// Creating an instance makes the runtime instantiate the COM class under the attribute's GUID;
    /// with no managed state, each call goes to that native object.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("56FDF344-FD6D-11D0-958A-006097C9A090")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class TaskbarListClass : ITaskbarList, TaskbarList {
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void HrInit();
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AddTab([InAttribute()] int hwnd);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DeleteTab([InAttribute()] int hwnd);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ActivateTab([InAttribute()] int hwnd);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetActiveAlt([InAttribute()] int hwnd);
    }
}
