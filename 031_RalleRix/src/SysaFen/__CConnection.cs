/*
 * IDispatch sink interface with ExecuteError at DispId 1 and RequestCurrentUserName at DispId 2.
 * The second takes its string by reference, so the sink can set a value for the caller.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SysaFen
{
    [ComImport, Guid("8327A484-C642-417F-9253-D4C4ADA0C401"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __CConnection
    {
        /// <summary>
        /// PreserveSig keeps the raw signature, so the runtime does not turn a failure HRESULT into
        /// an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void ExecuteError(int param0, string param1, string param2, string param3);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void RequestCurrentUserName(ref string param0);
    }
}
