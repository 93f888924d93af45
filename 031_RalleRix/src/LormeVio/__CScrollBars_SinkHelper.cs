/*
 * Serves as the sink object the COM source calls on its scrollbar interface, passing each Scroll
 * or Change call to the stored delegate only when that delegate is set.
 */
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __CScrollBars_SinkHelper : __CScrollBars
	{
	
		public __CScrollBars_ScrollEventHandler m_ScrollDelegate;
		public __CScrollBars_ChangeEventHandler m_ChangeDelegate;
		public int m_dwCookie;
	
		
		/// <summary>
		/// Both arguments are by ref, so values a handler writes flow back to the COM caller.
		/// </summary>
		public void Scroll (ref ScrollBarConstantsEnum param0, ref bool param1)
		{
			if (m_ScrollDelegate != null) m_ScrollDelegate(ref param0, ref param1);
		}
		
		
		public void Change (ref ScrollBarConstantsEnum param0, ref bool param1)
		{
			if (m_ChangeDelegate != null) m_ChangeDelegate(ref param0, ref param1);
		}
		
		
		internal __CScrollBars_SinkHelper ()
		{
			m_dwCookie = 0;
			m_ScrollDelegate = null;
			m_ChangeDelegate = null;
		}
	}
}
