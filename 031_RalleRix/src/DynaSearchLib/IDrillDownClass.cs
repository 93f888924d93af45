/*
 * Declares a COM class whose single member, SelectRecord, is an extern call that the runtime
 * forwards to the COM object. It implements _IDrillDown under the same DispId and returns its
 * result as a Variant mapped to object.
 */
namespace DynaSearchLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("157F4265-44AD-4249-B81A-226CE0391DCD"), TypeLibType((short) 2), ComImport]
    public class IDrillDownClass : _IDrillDown, IDrillDown
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object SelectRecord([In] int Position, [MarshalAs(UnmanagedType.BStr), In] string ModuleObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
    }
}
