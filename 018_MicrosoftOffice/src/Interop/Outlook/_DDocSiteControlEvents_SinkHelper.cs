/*
 * A COM-visible sink with no class interface, hidden from type-library browsers, that holds only
 * an Advise cookie.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Interop.Outlook
{
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DDocSiteControlEvents_SinkHelper : _DDocSiteControlEvents
    {
        public int m_dwCookie = 0;

        internal _DDocSiteControlEvents_SinkHelper()
        {
        }
    }
}
