/*
 * Writing new CVMemberHelper() creates a CVMemberHelperClass that offers _CVMemberHelper and the
 * events of __CVMemberHelper_Event.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;

namespace ValraTro
{
    [CoClass(typeof(CVMemberHelperClass))]
    [Guid("242D1E2D-0020-4376-B1D7-6EF0B7DCD645")]
    [ComImport]
    public interface CVMemberHelper : _CVMemberHelper, __CVMemberHelper_Event
    {
    }
}
