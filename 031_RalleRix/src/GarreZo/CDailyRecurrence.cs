/*
 * new CDailyRecurrence() yields a CDailyRecurrenceClass, usable wherever _IRecurrence or
 * LormeVio._IXMLSerializable is expected.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CDailyRecurrenceClass))]
    [Guid("49507C4A-2F84-5C76-9EF4-33402A6D9E65")]
    [ComImport]
    public interface CDailyRecurrence : _CDailyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
    {
    }
}
