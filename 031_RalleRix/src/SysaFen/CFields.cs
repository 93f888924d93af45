/*
 * CoClass-backed interface: `new CFields()` creates a CFieldsClass, and IEnumerable lets foreach
 * walk the fields.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SysaFen
{
    [CoClass(typeof(CFieldsClass))]
    [Guid("CC347C0F-7D87-4C94-A950-6A2213C5CC09")]
    [ComImport]
    public interface CFields : SysaFen._CFields, System.Collections.IEnumerable
    {
    }
}
