/*
 * Declares CReportHelper with CoClass CReportHelperClass, so new CReportHelper() builds that COM
 * object reached through _CReportHelper.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CReportHelperClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("2F61EFCF-9A3E-4D7D-96C0-56A1A41A3965")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CReportHelper : _CReportHelper
    {
    }
}
