/*
 * Declares Field as a dispatch-only COM interface with no members, known by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("C4DC75A1-6688-5AD0-ABF0-04FB2AC939BF"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Field
    {
    }
}
