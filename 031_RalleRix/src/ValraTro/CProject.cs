/*
 * Declares CProject with CoClass CProjectClass, so new CProject() yields that COM object behind
 * the _CProject members.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CProjectClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("485A55F5-AE02-4527-B4B3-88931A285214")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CProject : _CProject
    {
    }
}
