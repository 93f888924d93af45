/*
 * CoClass-backed interface: `new CConnection()` creates a CConnectionClass with _CConnection and
 * the two __CConnection_Event events.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SysaFen
{
    [CoClass(typeof(CConnectionClass))]
    [Guid("8ABA6CEF-0E24-430E-A3FB-CCEA8288BEE1")]
    [ComImport]
    public interface CConnection : SysaFen._CConnection, SysaFen.__CConnection_Event
    {
    }
}
