/*
 * Declares _CAppObject, whose one Application property of type CApplication is read and written as
 * an interface pointer, and CAppObject, which new turns into a CAppObjectClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [Guid("9ED934FB-AC61-4366-B265-2BAEEA2A00E1")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CAppObject
    {
        CApplication Application { [return: MarshalAs(UnmanagedType.Interface)] get; [param: MarshalAs(UnmanagedType.Interface)] set; }
    }

    [CoClass(typeof(CAppObjectClass))]
    [Guid("5C29AD04-391F-49F2-A9E3-099B7C786CCC")]
    [ComImport]
    public interface CAppObject : _CAppObject
    {
    }
}
