/*
 * Event interface the COM object calls back on; RetrieveLcidForDescriptionXml, dispatch ID 1,
 * takes Lcid by reference so the receiver can change it.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[ComImport]
	[Guid("5B9A7D68-B058-469C-AD33-E756F8EA0326")]
	[InterfaceType(2)]
	[TypeLibType(4240)]
	public interface __CVMemberHelper
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		void RetrieveLcidForDescriptionXml([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Lcid);
	}
}
