/*
 * Single-method COM interface; Execute receives a progress object by reference and may hand back a
 * different one.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [ComImport, Guid("6783DE47-DF96-55B6-AE3C-6947A1828989"), TypeLibType(4304)]
    public interface _CUpdateSystemTasks
    {
        bool Execute([MarshalAs(UnmanagedType.Interface)] [In, Out] ref LormeVio.IProgress Progress);
    }
}
