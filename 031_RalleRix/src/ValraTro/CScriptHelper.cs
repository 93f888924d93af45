/*
 * Declares CScriptHelper as a creatable COM interface; its CoClass attribute makes new
 * CScriptHelper() construct a CScriptHelperClass.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CScriptHelperClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("50A36045-587E-4938-B506-C9B738E03815")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CScriptHelper : _CScriptHelper
    {
    }
}
