/*
 * Handler type for the LCID event; Lcid is passed by reference.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{
	[ComVisible(false)]
	public delegate void __CVMemberHelper_RetrieveLcidForDescriptionXmlEventHandler([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Lcid);
}
