/*
 * Enumerable, XML-serializable COM interface over _CMenuLocations; the CoClass attribute makes new
 * CMenuLocations() create a CMenuLocationsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CMenuLocationsClass))]
    [Guid("F7E3C50B-22B6-45D7-BBBB-2E5C7BE8BB3E")]
    [ComImport]
    public interface CMenuLocations : _CMenuLocations, LormeVio._IXMLSerializable, System.Collections.IEnumerable
    {
    }
}
