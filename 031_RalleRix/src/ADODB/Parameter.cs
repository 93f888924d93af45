/*
 * Dispatch COM interface that _Command.CreateParameter returns, declaring no members of its own.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComImport, Guid("B22C75EB-24B9-5406-8CED-25B9796CF2D6"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Parameter
    {
    }
}
