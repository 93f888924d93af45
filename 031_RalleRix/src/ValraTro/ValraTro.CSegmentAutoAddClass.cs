/*
 * Declares a COM proxy with two boolean calls and one void call. Execute passes a
 * LormeVio.IProgress by reference, CreateSegments takes no arguments, and OnSynchronize takes a
 * showQuestion flag. The class also implements LormeVio._ISyncAction, and Execute and
 * OnSynchronize have no DispId here.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("FCB072C5-3389-49EB-9F34-C537D08F019B"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CSegmentAutoAddClass : _CSegmentAutoAdd, CSegmentAutoAdd, LormeVio._ISyncAction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CreateSegments();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
}
