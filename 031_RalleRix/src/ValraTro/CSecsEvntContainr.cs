namespace ValraTro
{
    /// <summary>
    /// Interface whose `new` creates CSecsEvntContainrClass; its GUID is that of the default
    /// interface _CSecsEvntContainr, which the object answers to, not the coclass GUID.
    /// </summary>
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CSecsEvntContainrClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("D1655DEB-EA5B-4A3D-9B2F-BFD37C4486C6")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CSecsEvntContainr : _CSecsEvntContainr
    {
    }
}
