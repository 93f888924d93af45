/*
 * Forwards each PropertyChanged or RequestEdit call from the COM source to the delegate stored for
 * it, and ignores the call when that delegate is null. The provider sets one delegate and the
 * cookie right after Advise.
 */
using System.Runtime.InteropServices;

namespace LormeVio
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class __CPropNotifier_SinkHelper : __CPropNotifier
	{
	
		public __CPropNotifier_PropertyChangedEventHandler m_PropertyChangedDelegate;
		public __CPropNotifier_RequestEditEventHandler m_RequestEditDelegate;
		public int m_dwCookie;
	
		
		public void PropertyChanged (string param0, int param1)
		{
			if (m_PropertyChangedDelegate != null) m_PropertyChangedDelegate(param0, param1);
		}
		
		
		public void RequestEdit (string param0, int param1)
		{
			if (m_RequestEditDelegate != null) m_RequestEditDelegate(param0, param1);
		}
		
		
		internal __CPropNotifier_SinkHelper ()
		{
			m_dwCookie = 0;
			m_PropertyChangedDelegate = null;
			m_RequestEditDelegate = null;
		}
	}
}
