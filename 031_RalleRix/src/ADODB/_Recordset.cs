/*
 * Declares _Recordset as a dispatch-only COM interface with no members, known by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("5767747A-8C03-5ACD-ACEE-D469EC58D15F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _Recordset
    {
    }
}
