/*
 * Binds the COM object behind CSecsEvntContainr; the GUID here is the CLSID used for creation and
 * differs from the interface's. Init takes a section and a dispatcher by reference, and Terminate
 * takes nothing.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("103EA8CC-2421-415C-A7F4-966BA47E295A")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CSecsEvntContainrClass : _CSecsEvntContainr, CSecsEvntContainr
    {
        /// <summary>
        /// Both arguments are in/out, so the caller's variables may refer to different objects
        /// after the call.
        /// </summary>
        [DispIdAttribute(1610809344)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern object Init([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection Section, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref ValraTro.CSecsEvntDispatch SectionsEventsDispatcher);

        [DispIdAttribute(1610809345)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();
    }
}
