/*
 * Lets code write new CNewCieInfo() to get a CNewCieInfoClass COM object and use it through the
 * _CNewCieInfo members it inherits.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CNewCieInfoClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("80249235-3A77-4C85-A095-3676FB96763C")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CNewCieInfo : _CNewCieInfo
    {
    }
}
