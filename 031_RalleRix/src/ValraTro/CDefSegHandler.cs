/*
 * Writing new CDefSegHandler() creates a CDefSegHandlerClass that combines _CDefSegHandler, the
 * __CDefSegHandler_Event events and LormeVio._ISyncAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CDefSegHandlerClass))]
    [Guid("A53E8484-0902-4334-87E2-2BEA78E00A36")]
    [ComImport]
    public interface CDefSegHandler : _CDefSegHandler, __CDefSegHandler_Event, LormeVio._ISyncAction
    {
    }
}
