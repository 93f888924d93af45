/*
 * Acts as the sink the COM source calls on its process interface, forwarding each of the four
 * notifications to its matching delegate field and ignoring a call whose delegate is null. A
 * provider sets just one of those fields per sink after Advise, so each instance relays one event
 * and drops the other three.
 */
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __CProcessHelper_SinkHelper : __CProcessHelper
	{
	
		public __CProcessHelper_ProcessCreatedEventHandler m_ProcessCreatedDelegate;
		public __CProcessHelper_ProcessTerminatedEventHandler m_ProcessTerminatedDelegate;
		public __CProcessHelper_OperationCancelledEventHandler m_OperationCancelledDelegate;
		public __CProcessHelper_ProcessFoundEventHandler m_ProcessFoundDelegate;
		/// <summary>
		/// Cookie returned by Advise; the provider's remove accessor passes it to Unadvise.
		/// </summary>
		public int m_dwCookie;
	
		
		public void ProcessCreated (int param0)
		{
			if (m_ProcessCreatedDelegate != null) m_ProcessCreatedDelegate(param0);
		}
		
		
		public void ProcessTerminated ()
		{
			if (m_ProcessTerminatedDelegate != null) m_ProcessTerminatedDelegate();
		}
		
		
		public void OperationCancelled ()
		{
			if (m_OperationCancelledDelegate != null) m_OperationCancelledDelegate();
		}
		
		
		public void ProcessFound (string param0)
		{
			if (m_ProcessFoundDelegate != null) m_ProcessFoundDelegate(param0);
		}
		
		
		internal __CProcessHelper_SinkHelper ()
		{
			m_dwCookie = 0;
			m_ProcessCreatedDelegate = null;
			m_ProcessTerminatedDelegate = null;
			m_OperationCancelledDelegate = null;
			m_ProcessFoundDelegate = null;
		}
	}
}
