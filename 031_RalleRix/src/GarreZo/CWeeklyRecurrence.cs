/*
 * Shares its GUID with _CWeeklyRecurrence; new CWeeklyRecurrence() creates a
 * CWeeklyRecurrenceClass, also typed as _IRecurrence and LormeVio._IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CWeeklyRecurrenceClass))]
    [Guid("B670EDC1-1B6C-5820-86EC-92D15F8FA163")]
    [ComImport]
    public interface CWeeklyRecurrence : _CWeeklyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
    {
    }
}
