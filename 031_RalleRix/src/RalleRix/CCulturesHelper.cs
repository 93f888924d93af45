/*
 * Imported COM interface with three calls: a yes/no test on an add-on id, an add-on id lookup by
 * Lcid, and the culture list as XML nodes.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("778B65D9-DCE8-5747-B865-B5BE92C2AA9D")]
    public interface CCulturesHelper
    {
        bool IsTordezoAddon(string AddonId);
        /// <summary>
        /// Both the Lcid argument and the returned id cross the COM boundary as BSTR strings.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCultureAddonId([In, MarshalAs(UnmanagedType.BStr)] string Lcid);
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMNodeList GetCulturesList();
    }
}
