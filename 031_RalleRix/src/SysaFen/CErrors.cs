/*
 * CoClass-backed interface: `new CErrors()` creates a CErrorsClass, and IEnumerable lets foreach
 * walk its errors.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SysaFen
{
    [CoClass(typeof(CErrorsClass))]
    [Guid("C552F64E-0755-4BD3-9546-C7B5DC8EBE8B")]
    [ComImport]
    public interface CErrors : SysaFen._CErrors, System.Collections.IEnumerable
    {
    }
}
