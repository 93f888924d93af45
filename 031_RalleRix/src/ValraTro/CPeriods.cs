/*
 * Declares CPeriods with CoClass CPeriodsClass, so new CPeriods() builds that class; extending
 * IEnumerable lets C# foreach walk the collection through this interface.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CPeriodsClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("CFFDD947-4E7C-4301-824B-CC379575A7E4")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CPeriods : _CPeriods, System.Collections.IEnumerable
    {
    }
}
