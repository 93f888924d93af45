/*
 * Receives the COM event and passes it on to a single stored delegate; m_dwCookie starts at zero.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __CVMemberHelper_SinkHelper : __CVMemberHelper
	{
		public __CVMemberHelper_RetrieveLcidForDescriptionXmlEventHandler m_RetrieveLcidForDescriptionXmlDelegate;

		public int m_dwCookie;

		public void RetrieveLcidForDescriptionXml(ref string param0)
		{
			// With no delegate stored, the call does nothing and Lcid is left as it was.
			if (m_RetrieveLcidForDescriptionXmlDelegate != null)
			{
				m_RetrieveLcidForDescriptionXmlDelegate(ref param0);
				return;
			}
		}

		internal __CVMemberHelper_SinkHelper()
		{
			m_dwCookie = 0;
			m_RetrieveLcidForDescriptionXmlDelegate = null;
		}
	}
}
