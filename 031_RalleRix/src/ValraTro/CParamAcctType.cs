/*
 * Declares CParamAcctType as a creatable COM interface whose CoClass attribute turns new
 * CParamAcctType() into a CParamAcctTypeClass instance.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CParamAcctTypeClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("E89548AD-9DDD-486D-9A7A-6436499EA09C")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CParamAcctType : _CParamAcctType
    {
    }
}
