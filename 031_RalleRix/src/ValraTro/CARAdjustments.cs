/*
 * Writing new CARAdjustments() creates a CARAdjustmentsClass and returns it as this interface;
 * every member comes from _CARAdjustments.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CARAdjustmentsClass))]
    [Guid("3A9A5539-4BB7-447D-9FD9-0D0FE5491370")]
    [ComImport]
    public interface CARAdjustments : _CARAdjustments
    {
    }
}
