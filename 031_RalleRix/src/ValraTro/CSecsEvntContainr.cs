namespace ValraTro
{
    /// <summary>
    /// Interface whose `new` creates CSecsEvntContainrClass; its GUID must stay identical to the
    /// coclass GUID for activation.
    /// </summary>
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CSecsEvntContainrClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("103EA8CC-2421-415C-A7F4-966BA47E295A")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CSecsEvntContainr : _CSecsEvntContainr
    {
    }
}
