/*
 * Declares a COM interface with one member, GetText, which the runtime forwards to an unmanaged
 * object; it takes an integer ID and a project name and returns a BSTR marshalled as a .NET
 * string.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("09010546-ED4B-4F6E-A247-9F504291CFE7"), TypeLibType((short) 0x10d0)]
    public interface _CScriptApp
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)][return: MarshalAs(UnmanagedType.BStr)]
        string GetText([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string ProjectName);
    }
}
