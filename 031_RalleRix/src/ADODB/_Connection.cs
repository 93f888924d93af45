/*
 * Declares _Connection, the connection type that every event method receives, as a dispatch-only
 * COM interface.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("F7675FF8-3AC3-521B-97D1-73C6F699284B"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _Connection
    {
    }
}
