/*
 * Binds new IDragHandler() to IDragHandlerClass through CoClass; all members are inherited from
 * _IDragHandler.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(IDragHandlerClass))]
    [Guid("31AFF8CA-E30E-460C-A4E9-C1ADF2D94356")]
    [ComImport]
    public interface IDragHandler : _IDragHandler
    {
    }
}
