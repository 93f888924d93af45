/*
 * Declares CMatrixAttributes as a creatable COM interface; its CoClass attribute makes new
 * CMatrixAttributes() construct a CMatrixAttributesClass, used through the _CMatrixAttributes
 * members.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CMatrixAttributesClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("B64566F2-1509-455F-B51E-CA83976F3B94")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CMatrixAttributes : _CMatrixAttributes
    {
    }
}
