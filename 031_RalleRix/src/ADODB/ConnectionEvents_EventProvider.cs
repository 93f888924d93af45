/*
 * Exposes the connection events of a COM object as .NET events by subscribing through a COM
 * connection point. Every handler added to any of the nine events gets its own sink helper, which
 * is advised on the connection point and kept, with its advise cookie, in one list shared by all
 * events. The connection point is looked up lazily by the first add. When a removal takes out the
 * last helper in the list, the connection point is released and both fields are cleared, so the
 * next add looks it up again. All add and remove accessors lock on the instance.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ADODB
{
	internal sealed partial class ConnectionEvents_EventProvider :  ADODB.ConnectionEvents_Event
, IDisposable
	{
		/// <summary>
		/// COM object given to the constructor; Init asks it for the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer ;
		/// <summary>
		/// Sink helpers for all events of this provider, in subscription order, one per added
		/// handler. It is null before the first add and again after the last removal.
		/// </summary>
		private ArrayList m_aEventSinkHelpers ;
		/// <summary>
		/// Connection point every helper is advised on. Null means it has not been looked up yet or
		/// has been released, and the next add then calls Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint ;

		/// <summary>
		/// Runs only from add accessors under the instance lock, and only while the connection
		/// point is null. It asks the container for the connection point of the fixed interface ID
		/// and starts a new, empty helper list.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid tmpGuid = new Guid(new byte[] {
0x00,0x04,0x00,0x00,0x00,0x00,0x10,0x00,0x80,0x00,0x00,0xAA,0x00,0x6D,0x2E,0xA4});
			// If the container does not offer this interface, the failing HRESULT surfaces as an
			// exception through COM interop, and both fields stay unchanged.
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each add makes one COM Advise call and each matching remove makes one Unadvise call; the
		/// other eight events repeat this scheme with their own delegate slot.
		/// </summary>
		public event ADODB.ConnectionEvents_InfoMessageEventHandler InfoMessage
		{
			add
			{
				// Locking on the instance serializes this accessor with every other add and
				// remove, since they all share the list and the connection point.
				lock(this) {
					// This is true on the first subscription and again after all handlers of all
					// events were removed.
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					// One helper per handler, so adding the same handler twice advises twice and
					// needs two removes.
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					// The cookie returned by Advise is the only handle for undoing the
					// subscription, so it is stored on the helper.
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					// The helper's delegate is still null here, so Combine yields just value.
					// Remove depends on this when it compares the whole delegate with value.
					eventSinkHelper.m_InfoMessageDelegate = (ADODB.ConnectionEvents_InfoMessageEventHandler) Delegate.Combine(eventSinkHelper.m_InfoMessageDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					// A null list means nothing is subscribed, so removal does nothing; a handler
					// that is not found is also ignored.
					if (m_aEventSinkHelpers != null)
					{ 
						// The count is taken before RemoveAt. The loop breaks right after a
						// removal, so the shrunken list is never indexed past its end.
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							// Helpers made for other events have a null InfoMessage slot and are
							// skipped; the first match in subscription order is removed.
							if (eventSinkHelper.m_InfoMessageDelegate != null && eventSinkHelper.m_InfoMessageDelegate.Equals(value))
							{
								eventSinkHelper.m_InfoMessageDelegate = (ADODB.ConnectionEvents_InfoMessageEventHandler) Delegate.Remove(eventSinkHelper.m_InfoMessageDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								// After Unadvise the COM source stops calling this helper.
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								// The count is the size before removal. With two helpers, count is
								// 2 and the connection point is kept; with one, count is 1 and
								// this was the last helper of any event.
								if (count > 1)
								{
									break;
								}
								// Releasing the connection point and nulling both fields returns
								// the provider to its unconnected state, so the next add runs Init
								// again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// The handler is stored in the helper's BeginTransComplete slot; any event's add runs Init
		/// when nothing is connected.
		/// </summary>
		public event ADODB.ConnectionEvents_BeginTransCompleteEventHandler BeginTransComplete
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					// A separate cookie per helper lets one subscription be undone without
					// touching the others.
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_BeginTransCompleteDelegate = (ADODB.ConnectionEvents_BeginTransCompleteEventHandler) Delegate.Combine(eventSinkHelper.m_BeginTransCompleteDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							// Only helpers created by a BeginTransComplete add have this slot set.
							if (eventSinkHelper.m_BeginTransCompleteDelegate != null && eventSinkHelper.m_BeginTransCompleteDelegate.Equals(value))
							{
								eventSinkHelper.m_BeginTransCompleteDelegate = (ADODB.ConnectionEvents_BeginTransCompleteEventHandler) Delegate.Remove(eventSinkHelper.m_BeginTransCompleteDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								// Other helpers remain advised, so the shared connection point
								// must stay alive.
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Same lifecycle as InfoMessage, with the CommitTransComplete slot.
		/// </summary>
		public event ADODB.ConnectionEvents_CommitTransCompleteEventHandler CommitTransComplete
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_CommitTransCompleteDelegate = (ADODB.ConnectionEvents_CommitTransCompleteEventHandler) Delegate.Combine(eventSinkHelper.m_CommitTransCompleteDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							// A delegate that was never added matches nothing, and the loop ends
							// without a change.
							if (eventSinkHelper.m_CommitTransCompleteDelegate != null && eventSinkHelper.m_CommitTransCompleteDelegate.Equals(value))
							{
								eventSinkHelper.m_CommitTransCompleteDelegate = (ADODB.ConnectionEvents_CommitTransCompleteEventHandler) Delegate.Remove(eventSinkHelper.m_CommitTransCompleteDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								// This is reached only when the list held exactly this one helper.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Same lifecycle as InfoMessage, with the RollbackTransComplete slot.
		/// </summary>
		public event ADODB.ConnectionEvents_RollbackTransCompleteEventHandler RollbackTransComplete
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_RollbackTransCompleteDelegate = (ADODB.ConnectionEvents_RollbackTransCompleteEventHandler) Delegate.Combine(eventSinkHelper.m_RollbackTransCompleteDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							// Delegate equality compares target and method, so a new delegate for
							// the same method and instance also matches.
							if (eventSinkHelper.m_RollbackTransCompleteDelegate != null && eventSinkHelper.m_RollbackTransCompleteDelegate.Equals(value))
							{
								eventSinkHelper.m_RollbackTransCompleteDelegate = (ADODB.ConnectionEvents_RollbackTransCompleteEventHandler) Delegate.Remove(eventSinkHelper.m_RollbackTransCompleteDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Same lifecycle as InfoMessage, with the WillExecute slot.
		/// </summary>
		public event ADODB.ConnectionEvents_WillExecuteEventHandler WillExecute
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_WillExecuteDelegate = (ADODB.ConnectionEvents_WillExecuteEventHandler) Delegate.Combine(eventSinkHelper.m_WillExecuteDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (eventSinkHelper.m_WillExecuteDelegate != null && eventSinkHelper.m_WillExecuteDelegate.Equals(value))
							{
								eventSinkHelper.m_WillExecuteDelegate = (ADODB.ConnectionEvents_WillExecuteEventHandler) Delegate.Remove(eventSinkHelper.m_WillExecuteDelegate, value);
								// The helper is removed from the list before Unadvise, so the list
								// no longer holds it even if Unadvise throws.
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Same lifecycle as InfoMessage, with the ExecuteComplete slot.
		/// </summary>
		public event ADODB.ConnectionEvents_ExecuteCompleteEventHandler ExecuteComplete
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_ExecuteCompleteDelegate = (ADODB.ConnectionEvents_ExecuteCompleteEventHandler) Delegate.Combine(eventSinkHelper.m_ExecuteCompleteDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (eventSinkHelper.m_ExecuteCompleteDelegate != null && eventSinkHelper.m_ExecuteCompleteDelegate.Equals(value))
							{
								eventSinkHelper.m_ExecuteCompleteDelegate = (ADODB.ConnectionEvents_ExecuteCompleteEventHandler) Delegate.Remove(eventSinkHelper.m_ExecuteCompleteDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								// Example: InfoMessage and ExecuteComplete each have one handler,
								// so count is 2. Removing the ExecuteComplete handler breaks here
								// and leaves the InfoMessage helper connected.
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Same lifecycle as InfoMessage, with the WillConnect slot.
		/// </summary>
		public event ADODB.ConnectionEvents_WillConnectEventHandler WillConnect
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_WillConnectDelegate = (ADODB.ConnectionEvents_WillConnectEventHandler) Delegate.Combine(eventSinkHelper.m_WillConnectDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (eventSinkHelper.m_WillConnectDelegate != null && eventSinkHelper.m_WillConnectDelegate.Equals(value))
							{
								eventSinkHelper.m_WillConnectDelegate = (ADODB.ConnectionEvents_WillConnectEventHandler) Delegate.Remove(eventSinkHelper.m_WillConnectDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Same lifecycle as InfoMessage, with the ConnectComplete slot.
		/// </summary>
		public event ADODB.ConnectionEvents_ConnectCompleteEventHandler ConnectComplete
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_ConnectCompleteDelegate = (ADODB.ConnectionEvents_ConnectCompleteEventHandler) Delegate.Combine(eventSinkHelper.m_ConnectCompleteDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (eventSinkHelper.m_ConnectCompleteDelegate != null && eventSinkHelper.m_ConnectCompleteDelegate.Equals(value))
							{
								eventSinkHelper.m_ConnectCompleteDelegate = (ADODB.ConnectionEvents_ConnectCompleteEventHandler) Delegate.Remove(eventSinkHelper.m_ConnectCompleteDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Same lifecycle as InfoMessage, with the Disconnect slot.
		/// </summary>
		public event ADODB.ConnectionEvents_DisconnectEventHandler Disconnect
		{
			add
			{
				lock(this) {
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					ADODB.ConnectionEvents_SinkHelper eventSinkHelper = new ADODB.ConnectionEvents_SinkHelper();

					int cookie  = 0 ;
					m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
					eventSinkHelper.m_dwCookie = cookie ;

					eventSinkHelper.m_DisconnectDelegate = (ADODB.ConnectionEvents_DisconnectEventHandler) Delegate.Combine(eventSinkHelper.m_DisconnectDelegate, value);
					m_aEventSinkHelpers.Add(eventSinkHelper);
				}
			}
			remove
			{
				lock(this) {
					if (m_aEventSinkHelpers != null)
					{ 
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0;index < count ; index++)
						{
							ADODB.ConnectionEvents_SinkHelper eventSinkHelper  = (ADODB.ConnectionEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (eventSinkHelper.m_DisconnectDelegate != null && eventSinkHelper.m_DisconnectDelegate.Equals(value))
							{
								eventSinkHelper.m_DisconnectDelegate = (ADODB.ConnectionEvents_DisconnectEventHandler) Delegate.Remove(eventSinkHelper.m_DisconnectDelegate, value);
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								// After this, a remove on any event finds a null list and returns
								// at once.
								m_ConnectionPoint = null ;
								m_aEventSinkHelpers = null ;
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Only stores the container; no COM call happens until the first handler is added. A
		/// container that does not implement IConnectionPointContainer makes the cast throw
		/// InvalidCastException.
		/// </summary>
		public ConnectionEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer =  (IConnectionPointContainer)container ;
		}
		public void Dispose()
		{
			// The connection point and helper list are passed by reference, which lets the callee
			// reset both fields.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			GetType().GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			// Stops the garbage collector from running this instance's finalizer later.
			GC.SuppressFinalize(this);
		}
	}
}
