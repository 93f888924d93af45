/*
 * Receives the COM Change call for one advised connection and passes the combo box to its delegate
 * if one is set; the cookie is kept for the provider's Unadvise.
 */
using System.Runtime.InteropServices;

namespace Microsoft.Office.Core
{
	[
		ClassInterface(ClassInterfaceType.None), 
		TypeLibType(TypeLibTypeFlags.FHidden)
	]
	public sealed class _CommandBarComboBoxEvents_SinkHelper : _CommandBarComboBoxEvents
	{
		public _CommandBarComboBoxEvents_ChangeEventHandler m_ChangeDelegate;
		public int m_dwCookie;

		public void Change(CommandBarComboBox ctrl)
		{
			if (this.m_ChangeDelegate != null)
			{
				this.m_ChangeDelegate(ctrl);
			}
		}

		internal _CommandBarComboBoxEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_ChangeDelegate = null;
		}
	}
}
