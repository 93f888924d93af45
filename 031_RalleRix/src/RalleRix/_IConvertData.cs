/*
 * COM contract with a single parameterless Convert call that reports its result as a bool.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("EBA79C6B-5B6A-4F53-83C4-E613E25A2E40"), TypeLibType((short) 0x10d0)]
    public interface _IConvertData
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        bool Convert();
    }
}
