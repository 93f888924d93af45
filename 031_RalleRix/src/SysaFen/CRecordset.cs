/*
 * CoClass-backed interface: `new CRecordset()` creates a CRecordsetClass with _CRecordset and the
 * four __CRecordset_Event events.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;

namespace SysaFen
{
    [CoClass(typeof(CRecordsetClass))]
    [Guid("0E84BA98-10C1-4477-8E26-DAF070EBC999")]
    [ComImport]
    public interface CRecordset : _CRecordset, __CRecordset_Event
    {
    }
}
