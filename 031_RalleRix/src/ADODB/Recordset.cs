/*
 * Dispatch COM interface that _Command.Execute returns, declaring no members of its own.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("B131C6A7-C3CD-5BA1-8A81-4E41F2846823"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Recordset
    {
    }
}
