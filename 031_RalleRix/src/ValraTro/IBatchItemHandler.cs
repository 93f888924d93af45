/*
 * Makes new IBatchItemHandler() create an IBatchItemHandlerClass, used through the members of
 * ValraTro._IBatchItemHandler.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(IBatchItemHandlerClass))]
    [Guid("FC954D76-928B-4B34-9906-406E2119279F")]
    [ComImport]
    public interface IBatchItemHandler : ValraTro._IBatchItemHandler
    {
    }
}
