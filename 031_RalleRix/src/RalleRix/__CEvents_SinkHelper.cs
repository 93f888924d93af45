// --------------------------------------------------
// Implementation of class __CEvents_SinkHelper
// --------------------------------------------------
using System.Runtime.InteropServices;

namespace RalleRix
{

/// <summary>
/// Sink object handed to Advise. Each incoming COM call goes to the delegate for that event when it
/// is set and does nothing otherwise. ClassInterfaceType.None keeps COM from seeing a generated
/// class interface.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class __CEvents_SinkHelper
: __CEvents
{
	/// <summary>
	/// Cookie returned by Advise, needed later to Unadvise this sink.
	/// </summary>
	public int m_dwCookie;
	public __CEvents_RaisingEventEventHandler m_RaisingEventDelegate;
	public __CEvents_CanExecuteActionEventHandler m_CanExecuteActionDelegate;
	public void RaisingEvent( CEvent param0 )
	{
		if(m_RaisingEventDelegate != null)
		{
			m_RaisingEventDelegate(param0);
			return;
		}
	}
	/// <summary>
	/// The ref flags are passed through, so values the handler writes go back to the COM caller.
	/// </summary>
	public void CanExecuteAction( IAction param0, bool param1, ref bool param2, ref bool param3 )
	{
		if(m_CanExecuteActionDelegate != null)
		{
			m_CanExecuteActionDelegate(param0, param1, ref param2, ref param3);
			return;
		}
	}
	internal __CEvents_SinkHelper()
	{
		m_dwCookie = 0;
		m_RaisingEventDelegate = null;
		m_CanExecuteActionDelegate = null;
	}
}
}
