/*
 * Declares the COM interface behind IDrillDownClass, which has one member, SelectRecord. It takes
 * an int Position, a BSTR ModuleObjectID and an EvmeVio.ISection, and returns a Variant as object.
 */
namespace DynaSearchLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("AFA81B31-F4D4-4997-8BD2-15FEA318B635"), TypeLibType((short) 0x10d0), ComImport]
    public interface _IDrillDown
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)][return: MarshalAs(UnmanagedType.Struct)]
        object SelectRecord([In] int Position, [In, MarshalAs(UnmanagedType.BStr)] string ModuleObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
    }
}
