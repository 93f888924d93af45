/*
 * CoClass-backed interface: `new CField()` creates a CFieldClass exposing _CField.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SysaFen
{
    [CoClass(typeof(CFieldClass))]
    [Guid("1DE3BBB8-F5F0-48A3-8FB3-8E915091E2C7")]
    [ComImport]
    public interface CField : SysaFen._CField
    {
    }
}
