/*
 * Declared so new CMonthlyRecurrence() creates a CMonthlyRecurrenceClass, typed to also serve as
 * _IRecurrence and LormeVio._IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CMonthlyRecurrenceClass))]
    [Guid("2A0991D9-5D9C-494D-882C-C99B66087EE5")]
    [ComImport]
    public interface CMonthlyRecurrence : _CMonthlyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
    {
    }
}
