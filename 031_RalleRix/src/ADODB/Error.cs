/*
 * Declares Error, the dispatch COM interface the event methods receive as pError.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("9725460E-8F6E-5CD2-A37C-93A0F8B3465A"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Error
    {
    }
}
