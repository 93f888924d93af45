/*
 * Declares a COM interface, identified by its GUID, whose one call, Execute, passes a progress
 * object to the COM side by reference in both directions and returns a bool result.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [ComImport, Guid("AC1A18FE-AADD-5096-9636-6B97681337E4"), TypeLibType(4304)]
    public interface _CCommitSystemRoles
    {
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Execute([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
    }
}
