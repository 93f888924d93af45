/*
 * Declares Stream as a dispatch-only COM interface with no members, known by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("AEAF5FBA-7C26-5419-9399-68365858ED1F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Stream
    {
    }
}
