/*
 * Lets code write new CPhoenixApp() to obtain a CPhoenixAppClass COM object and call it through
 * the _CPhoenixApp members.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CPhoenixAppClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("F65EEB63-F4E1-48DD-AD42-9580F29453BB")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CPhoenixApp : _CPhoenixApp
    {
    }
}
