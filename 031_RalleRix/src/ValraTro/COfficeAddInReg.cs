/*
 * Declares COfficeAddInReg with CoClass COfficeAddInRegClass, so new COfficeAddInReg() creates
 * that COM object behind the _COfficeAddInReg members.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(COfficeAddInRegClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("B1EB98BD-2A21-4035-8FC9-11B8501FC1B6")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface COfficeAddInReg : _COfficeAddInReg
    {
    }
}
