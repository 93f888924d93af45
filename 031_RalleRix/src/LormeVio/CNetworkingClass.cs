/*
 * Wraps a COM coclass with one method that takes a file path and returns a BSTR. ConnectionName
 * and RemainingPath are optional ref BSTRs, so the COM object can hand back two extra strings
 * through them besides the return value.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    [Guid("AEC7BBF9-BF89-40EF-BB99-92EA04114E3F"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CNetworkingClass : _CNetworking, CNetworking
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetUniversalName([In, MarshalAs(UnmanagedType.BStr)] string FilePath, [In, Out, MarshalAs(UnmanagedType.BStr), Optional] ref string ConnectionName, [MarshalAs(UnmanagedType.BStr), In, Out, Optional] ref string RemainingPath);
    }
}
