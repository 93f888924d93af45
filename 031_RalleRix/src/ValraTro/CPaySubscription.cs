/*
 * Declares CPaySubscription with CoClass CPaySubscriptionClass, so new CPaySubscription() builds
 * that COM object reached through _CPaySubscription.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CPaySubscriptionClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("FCD9A330-4638-4CDB-BC5D-9DAB29458E2D")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CPaySubscription : _CPaySubscription
    {
    }
}
