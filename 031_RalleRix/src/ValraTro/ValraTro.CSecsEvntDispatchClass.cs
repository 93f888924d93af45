/*
 * Declares a runtime-callable proxy for a COM class. Creating an instance asks COM for the class
 * with this Guid, and each extern member forwards its call to the matching native method. Init
 * takes a CDataObject by reference. RaiseFormatValue passes a section and a member, and Handled
 * and FormattedValue are written back to the caller. Terminate takes nothing.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ValraTro.__CSecsEvntDispatch\0"), Guid("35F1D4A6-EC77-46A6-9705-03641E8CDBF4"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CSecsEvntDispatchClass : _CSecsEvntDispatch, CSecsEvntDispatch, __CSecsEvntDispatch_Event
    {
        [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObject DataObject);
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object RaiseFormatValue([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, Out] ref bool Handled, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FormattedValue);
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();
        /// <summary>
        /// Subscribing connects a handler to the __CSecsEvntDispatch source interface named in
        /// ComSourceInterfaces, whose trailing null ends that list of names.
        /// </summary>
        public virtual extern event __CSecsEvntDispatch_FormatValueEventHandler FormatValue;
    }
}
