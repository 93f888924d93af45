/*
 * Called through the connection point when the command bars update; it forwards the call to the
 * stored delegate and does nothing when none is set. m_dwCookie identifies its advise for
 * Unadvise.
 */
using System.Runtime.InteropServices;

namespace Microsoft.Office.Core
{
	[
		ClassInterface(ClassInterfaceType.None), 
		TypeLibType(TypeLibTypeFlags.FHidden)
	]
	public sealed class _CommandBarsEvents_SinkHelper : _CommandBarsEvents
	{
		public _CommandBarsEvents_OnUpdateEventHandler m_OnUpdateDelegate;
		public int m_dwCookie;

		public void OnUpdate()
		{
			if (this.m_OnUpdateDelegate != null)
			{
				this.m_OnUpdateDelegate();
			}
		}

		internal _CommandBarsEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_OnUpdateDelegate = null;
		}
	}
}
