/*
 * Declares CPhoenixAppEvents as a creatable COM interface; the CoClass attribute makes new
 * CPhoenixAppEvents() construct a CPhoenixAppEventsClass.
 */
namespace ValraTro
{
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(CPhoenixAppEventsClass))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("0DAD32B7-BE48-4D58-9EA7-0F32813406BE")]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    public interface CPhoenixAppEvents : _CPhoenixAppEvents
    {
    }
}
