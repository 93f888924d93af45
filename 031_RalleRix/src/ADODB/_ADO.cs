/*
 * Declares _ADO as a dispatch-only COM interface with no members, known by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("4EC6EB43-C662-5301-906E-CDDC2975D105"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _ADO
    {
    }
}
