/*
 * Lets code write new CRelatedRecords() to create a CRelatedRecordsClass COM object used through
 * the _CRelatedRecords members.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CRelatedRecordsClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("3B1235E8-AC50-4F99-861B-002E124B7783")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CRelatedRecords : _CRelatedRecords
    {
    }
}
