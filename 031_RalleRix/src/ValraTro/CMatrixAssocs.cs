/*
 * Declares CMatrixAssocs as a creatable COM interface: the CoClass attribute makes new
 * CMatrixAssocs() build a CMatrixAssocsClass, which can then be cast to any of its three base
 * interfaces.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CMatrixAssocsClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("B822617B-67F1-4266-B12C-06A22167BD68")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CMatrixAssocs : _CMatrixAssocs, RalleRix._ISyncMultiStepAction, EvmeVio._ICancellableAction
    {
    }
}
