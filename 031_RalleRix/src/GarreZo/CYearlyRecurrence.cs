/*
 * Same GUID as _CYearlyRecurrence, so both name one COM interface; constructing it yields a
 * CYearlyRecurrenceClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CYearlyRecurrenceClass))]
    [Guid("7B0F7516-3A12-5DAB-A894-22428A9C90CE")]
    [ComImport]
    public interface CYearlyRecurrence : _CYearlyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
    {
    }
}
