namespace Microsoft.Office.Interop.Outlook
{
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;
	using System.Collections;

	/// <summary>
	/// Obtains MyConnectionPoint.Provider wrapper for OlkCommandButtonEvents interface
	/// </summary>
	internal sealed partial class OlkCommandButtonEvents_EventProvider : OlkCommandButtonEvents_Event, IDisposable
	{
		/// <summary>
		/// Connection Point Container object for this instance
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Collection of Ole sinks managed by this instance
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Connection Point object for this instance
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Initialize OLE references and other values
		/// </summary>
		private void Init()
		{
			// Init runs lazily from the first add_ call, and again after the last sink is removed,
			// because removal drops both the connection point and the sink list.
			IConnectionPoint tempConnectionPoint = null;
			// {000672E0-0000-0000-C000-000000000046}
			Guid guid = new Guid(
				0x672e0, 0,0, 0xc0,0,0,0, 0,0,0,0x46);
			// The connection point is looked up by the source interface's IID on the container
			// passed to the constructor. If the container does not expose that interface, the COM
			// call fails and nothing is initialised.
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			// A new list is created on each Init, so any earlier list set to null during final
			// removal is never reused.
			m_aEventSinkHelpers = new ArrayList();
		}

		 
		/// <summary>
		/// Wrapper method for add_ClickEvents
		/// </summary>
		public void add_Click(OlkCommandButtonEvents_ClickEventHandler clickEvent)
		{
			// Every add_ and remove_ method locks on this instance, so Init, Advise, Unadvise and
			// list changes never interleave between threads using the same provider.
			lock(this)
			{
				// After the final sink is removed, m_ConnectionPoint is null again. The next
				// subscription must look the connection point up again rather than call Advise on
				// a released object.
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// Advise runs before the delegate is stored. If Advise throws, no helper is added
				// to the list and no handler is recorded.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				// The cookie is kept on the helper because Unadvise in remove_Click needs exactly
				// this value to disconnect this one sink.
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_ClickDelegate = clickEvent;
				// The list holds the helper for as long as the subscription lasts, and it is the
				// only place remove_ can find the cookie.
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_ClickEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_ClickEvents method
		/// </remarks>
		public void remove_Click(OlkCommandButtonEvents_ClickEventHandler clickEvent)
		{
			// This takes the same lock as the add_ methods, so a removal cannot run while Init or
			// Advise is half done.
			lock(this)
			{
				// A null list means nothing is subscribed, either never or since the last sink
				// went. Removal is then a no-op.
				if (null != m_aEventSinkHelpers)
				{
					// The count is read once, before any removal. It is later compared with 1 to
					// tell whether the matched sink was the only one left.
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Helpers created for other event kinds have a null click delegate and are
						// skipped. Only sinks registered through add_Click can match here.
						if (null != sinkHelper.m_ClickDelegate)
						{
							// Delegate equality compares the target and method, so a newly built
							// delegate for the same method on the same object also matches. Only
							// the first match is removed.
							if (sinkHelper.m_ClickDelegate.Equals(clickEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// iSinkCount is the count from before RemoveAt. A value of 1 means
								// the list is now empty, so the connection point is released and
								// both fields are reset for a later Init.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									// Setting these to null is what makes the next add_ call
									// re-run Init and the next remove_ call return early.
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Break straight after RemoveAt, because the indices have shifted
								// and iSinkCount no longer matches the list. This also keeps one
								// remove call from disconnecting two equal handlers.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_DoubleClickEvents
		/// </summary>
		public void add_DoubleClick(OlkCommandButtonEvents_DoubleClickEventHandler doubleClickEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie from Advise is the only handle that lets remove_DoubleClick
				// disconnect this sink later.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_DoubleClickDelegate = doubleClickEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_DoubleClickEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_DoubleClickEvents method
		/// </remarks>
		public void remove_DoubleClick(OlkCommandButtonEvents_DoubleClickEventHandler doubleClickEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_DoubleClick carry this delegate. The others
						// are skipped.
						if (null != sinkHelper.m_DoubleClickDelegate)
						{
							if (sinkHelper.m_DoubleClickDelegate.Equals(doubleClickEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// The count was taken before removal, so 1 means the last sink is
								// gone and the connection point is released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_MouseDownEvents
		/// </summary>
		public void add_MouseDown(OlkCommandButtonEvents_MouseDownEventHandler mouseDownEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// Each call creates a separate COM connection, identified by its own cookie.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_MouseDownDelegate = mouseDownEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_MouseDownEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_MouseDownEvents method
		/// </remarks>
		public void remove_MouseDown(OlkCommandButtonEvents_MouseDownEventHandler mouseDownEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_MouseDown are considered.
						if (null != sinkHelper.m_MouseDownDelegate)
						{
							if (sinkHelper.m_MouseDownDelegate.Equals(mouseDownEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// The count was taken before removal, so 1 means the last sink is
								// gone and the connection point is released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_MouseMoveEvents
		/// </summary>
		public void add_MouseMove(OlkCommandButtonEvents_MouseMoveEventHandler mouseMoveEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_MouseMoveDelegate = mouseMoveEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_MouseMoveEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_MouseMoveEvents method
		/// </remarks>
		public void remove_MouseMove(OlkCommandButtonEvents_MouseMoveEventHandler mouseMoveEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_MouseMove are considered.
						if (null != sinkHelper.m_MouseMoveDelegate)
						{
							if (sinkHelper.m_MouseMoveDelegate.Equals(mouseMoveEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_MouseUpEvents
		/// </summary>
		public void add_MouseUp(OlkCommandButtonEvents_MouseUpEventHandler mouseUpEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_MouseUpDelegate = mouseUpEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_MouseUpEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_MouseUpEvents method
		/// </remarks>
		public void remove_MouseUp(OlkCommandButtonEvents_MouseUpEventHandler mouseUpEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_MouseUp are considered.
						if (null != sinkHelper.m_MouseUpDelegate)
						{
							if (sinkHelper.m_MouseUpDelegate.Equals(mouseUpEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_EnterEvents
		/// </summary>
		public void add_Enter(OlkCommandButtonEvents_EnterEventHandler enterEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_EnterDelegate = enterEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_EnterEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_EnterEvents method
		/// </remarks>
		public void remove_Enter(OlkCommandButtonEvents_EnterEventHandler enterEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_Enter are considered.
						if (null != sinkHelper.m_EnterDelegate)
						{
							if (sinkHelper.m_EnterDelegate.Equals(enterEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_ExitEvents
		/// </summary>
		public void add_Exit(OlkCommandButtonEvents_ExitEventHandler exitEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_ExitDelegate = exitEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_ExitEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_ExitEvents method
		/// </remarks>
		public void remove_Exit(OlkCommandButtonEvents_ExitEventHandler exitEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_Exit are considered.
						if (null != sinkHelper.m_ExitDelegate)
						{
							if (sinkHelper.m_ExitDelegate.Equals(exitEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_KeyDownEvents
		/// </summary>
		public void add_KeyDown(OlkCommandButtonEvents_KeyDownEventHandler keyDownEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_KeyDownDelegate = keyDownEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_KeyDownEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_KeyDownEvents method
		/// </remarks>
		public void remove_KeyDown(OlkCommandButtonEvents_KeyDownEventHandler keyDownEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_KeyDown are considered.
						if (null != sinkHelper.m_KeyDownDelegate)
						{
							if (sinkHelper.m_KeyDownDelegate.Equals(keyDownEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_KeyPressEvents
		/// </summary>
		public void add_KeyPress(OlkCommandButtonEvents_KeyPressEventHandler keyPressEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_KeyPressDelegate = keyPressEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_KeyPressEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_KeyPressEvents method
		/// </remarks>
		public void remove_KeyPress(OlkCommandButtonEvents_KeyPressEventHandler keyPressEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_KeyPress are considered.
						if (null != sinkHelper.m_KeyPressDelegate)
						{
							if (sinkHelper.m_KeyPressDelegate.Equals(keyPressEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_KeyUpEvents
		/// </summary>
		public void add_KeyUp(OlkCommandButtonEvents_KeyUpEventHandler keyUpEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_KeyUpDelegate = keyUpEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_KeyUpEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_KeyUpEvents method
		/// </remarks>
		public void remove_KeyUp(OlkCommandButtonEvents_KeyUpEventHandler keyUpEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_KeyUp are considered.
						if (null != sinkHelper.m_KeyUpDelegate)
						{
							if (sinkHelper.m_KeyUpDelegate.Equals(keyUpEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_AfterUpdateEvents
		/// </summary>
		public void add_AfterUpdate(OlkCommandButtonEvents_AfterUpdateEventHandler afterUpdateEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_AfterUpdateDelegate = afterUpdateEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_AfterUpdateEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_AfterUpdateEvents method
		/// </remarks>
		public void remove_AfterUpdate(OlkCommandButtonEvents_AfterUpdateEventHandler afterUpdateEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_AfterUpdate are considered.
						if (null != sinkHelper.m_AfterUpdateDelegate)
						{
							if (sinkHelper.m_AfterUpdateDelegate.Equals(afterUpdateEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Wrapper method for add_BeforeUpdateEvents
		/// </summary>
		public void add_BeforeUpdate(OlkCommandButtonEvents_BeforeUpdateEventHandler beforeUpdateEvent)
		{
			// This uses the same lock and lazy Init pattern as add_Click.
			lock(this)
			{
				if (null == m_ConnectionPoint)
					Init();

				// Create new sink helper
				OlkCommandButtonEvents_SinkHelper sinkHelper = new OlkCommandButtonEvents_SinkHelper();
				int iCookie;
				// The cookie identifies this connection for the matching Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out iCookie);
				sinkHelper.m_dwCookie = iCookie;
				sinkHelper.m_BeforeUpdateDelegate = beforeUpdateEvent;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}
		 
		/// <summary>
		/// Wrapper method for remove_BeforeUpdateEvents
		/// </summary>
		/// <remarks>
		/// You must pass the saem value as was used in the add_BeforeUpdateEvents method
		/// </remarks>
		public void remove_BeforeUpdate(OlkCommandButtonEvents_BeforeUpdateEventHandler beforeUpdateEvent)
		{
			lock(this)
			{
				// A null list means there are no subscriptions, so there is nothing to remove.
				if (null != m_aEventSinkHelpers)
				{
					int iSinkCount = m_aEventSinkHelpers.Count;
					for(int i=0;i<iSinkCount;++i)
					{
						// Did we find a matching sink helper?
						OlkCommandButtonEvents_SinkHelper sinkHelper = (OlkCommandButtonEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers created by add_BeforeUpdate are considered.
						if (null != sinkHelper.m_BeforeUpdateDelegate)
						{
							if (sinkHelper.m_BeforeUpdateDelegate.Equals(beforeUpdateEvent))
							{
								// Yes, we did find a match
								m_aEventSinkHelpers.RemoveAt(i);

								// Was this the final sink?
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// 1 means the last sink is gone, so the connection point is
								// released.
								if (1 == iSinkCount)
								{
									// Yes, this was the final sink
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stop after the first match, since the list indices shifted on
								// RemoveAt.
								break;
							}
						}
					}
				}
			}
		}
	 
		/// <summary>
		/// Construct sink helper for OlkCommandButtonEvents_Event
		/// </summary>
		/// <param name="connectionPointContainer">
		/// Connection Point Container object for the calling instance ( MyConnectionPoint )
		/// </param>
		public OlkCommandButtonEvents_EventProvider(Object connectionPointContainer)
		{
			// The cast throws InvalidCastException if the object does not implement
			// IConnectionPointContainer. No connection point is looked up until the first
			// subscription.
			m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
		}

		/// <summary>
		/// Implement IDisposable
		/// </summary>
		public void Dispose()
		{
			Finalize();
			// The finalizer is suppressed so cleanup is not repeated by the garbage collector
			// after Dispose has run it.
			GC.SuppressFinalize(this);
		}
		    
	} // eof OlkCommandButtonEvents_EventProvider
}
