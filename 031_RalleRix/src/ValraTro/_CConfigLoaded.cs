/*
 * Declares the single COM call of the config-loaded object, Execute, which reports through a
 * progress object and returns a bool.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [ComImport, Guid("FC52CDDA-810D-5804-85A5-56F790B6177C"), TypeLibType(4304)]
    public interface _CConfigLoaded
    {
        /// <summary>
        /// InternalCall leaves the body to COM interop; Progress is passed in and out by reference,
        /// so the callee can replace the caller's progress object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([MarshalAs(UnmanagedType.Interface), In, Out] ref LormeVio.IProgress Progress);
    }
}
