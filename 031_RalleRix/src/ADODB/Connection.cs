/*
 * Declares Connection as a dispatch-only COM interface with no members, known by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("0B364290-DD21-57C2-B694-39017572FCC7"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Connection
    {
    }
}
