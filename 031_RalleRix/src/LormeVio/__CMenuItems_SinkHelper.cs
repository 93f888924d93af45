/*
 * Receives calls from the COM source on its menu interface and forwards each to the delegate
 * stored for it, doing nothing when that delegate is null; the provider fills the fields after
 * Advise.
 */
using System.Runtime.InteropServices;

namespace LormeVio
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class __CMenuItems_SinkHelper : __CMenuItems
	{
	
		public __CMenuItems_ItemClickEventHandler m_ItemClickDelegate;
		public __CMenuItems_PopupEventHandler m_PopupDelegate;
		public int m_dwCookie;
	
		
		public void ItemClick (ref CMenuItem param0)
		{
			if (m_ItemClickDelegate != null) m_ItemClickDelegate(ref param0);
		}
		
		
		/// <summary>
		/// param1 is passed by ref, so a value a handler writes goes back to the COM caller.
		/// </summary>
		public void Popup (CMenuItem param0, ref bool param1)
		{
			if (m_PopupDelegate != null) m_PopupDelegate(param0, ref param1);
		}
		
		
		internal __CMenuItems_SinkHelper ()
		{
			m_dwCookie = 0;
			m_ItemClickDelegate = null;
			m_PopupDelegate = null;
		}
	}
}
