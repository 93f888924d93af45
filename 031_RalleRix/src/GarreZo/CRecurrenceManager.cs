/*
 * new CRecurrenceManager() creates a CRecurrenceManagerClass, joining its own members with
 * LormeVio._IXMLSerializable for XML save and load.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CRecurrenceManagerClass))]
    [Guid("F0F4CD55-A0C6-43FA-9837-01436499218B")]
    [ComImport]
    public interface CRecurrenceManager : _CRecurrenceManager, LormeVio._IXMLSerializable
    {
    }
}
