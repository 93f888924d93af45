/*
 * Lets managed code subscribe to a COM container's load, unload, resize, activate, key and
 * query-unload events through its connection point. The first add on any event looks up the
 * connection point in Init. Every add then advises a fresh sink helper carrying that one handler
 * and records it in a list shared by all the events. A remove finds the first helper holding the
 * same delegate, unadvises its cookie, and releases the connection point once the list empties, so
 * the next add starts over at Init. Every add and remove runs under a lock on the provider itself.
 */
using System;
using System.Collections;
using System.ComponentModel.Design;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace RalleRix
{
	using DynaGridLib;

	internal sealed partial class __CVBContainerEvents_EventProvider : __CVBContainerEvents_Event, IDisposable
	{

		/// <summary>
		/// Supplied by the constructor; Init asks it for the connection point.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds one helper per added handler, across all events. It is null before the first add
		/// and after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Shared by every event; null means not connected.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// Fixed 16-byte id of the container's event interface. If FindConnectionPoint throws,
			// m_ConnectionPoint stays null and the next add runs Init again.
			Guid iid = new Guid(new byte[] {
				(byte)236,
				(byte)185,
				35,
				(byte)115,
				(byte)124,
				(byte)54,
				(byte)232,
				(byte)71,
				(byte)191,
				(byte)22,
				(byte)73,
				(byte)195,
				(byte)250,
				(byte)203,
				7,
				(byte)130 });
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			// The list is recreated here because the remove that empties it sets it to null.
			m_aEventSinkHelpers = new ArrayList();
		}

		public event __CVBContainerEvents_LoadEventHandler Load
		{
			add
			{
				// Locking on the provider serialises adds and removes across every event, since
				// all of them share one connection point and one list.
				Monitor.Enter(this);

				try
				{
					// The connection point is null both before the first subscription and after a
					// full unsubscribe, so subscribing again reconnects.
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					// A new helper is created per handler. For example, two Load handlers mean two
					// advised sinks with separate cookies.
					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					// The delegate is assigned after Advise, so a notification that arrives in
					// between reaches a helper with no handler stored.
					_EventSinkHelper.m_LoadDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					// The list is null when nothing is subscribed, and removing then does nothing.
					if (m_aEventSinkHelpers != null)
					{
						// The count is taken before any removal, so _Size <= 1 below means the
						// removed helper was the last one in the list.
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								// Only the first helper whose Load delegate equals value is
								// removed. A handler added twice needs two removes, and a handler
								// that was never added leaves everything unchanged.
								if (_EventSinkHelper.m_LoadDelegate != null && _EventSinkHelper.m_LoadDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									// Example: with one Load and one Resize handler, removing Load
									// sees _Size 2 and keeps the connection. Removing Resize next
									// sees _Size 1, releases the connection point and clears both
									// fields.
									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Same add and remove pattern as Load, using the helper's Unload delegate field.
		/// </summary>
		public event __CVBContainerEvents_UnloadEventHandler Unload
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					_EventSinkHelper.m_UnloadDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_UnloadDelegate != null && _EventSinkHelper.m_UnloadDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									// Unadvise uses the cookie that was saved when this helper was
									// advised.
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Resize subscribes through the same shared connection point as every other event.
		/// </summary>
		public event __CVBContainerEvents_ResizeEventHandler Resize
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					_EventSinkHelper.m_ResizeDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_ResizeDelegate != null && _EventSinkHelper.m_ResizeDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									// RemoveAt runs before Unadvise. If Unadvise throws, the
									// helper is already gone from the list, and the finally block
									// still releases the lock.
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Activate follows the same pattern; its helper carries only the Activate delegate.
		/// </summary>
		public event __CVBContainerEvents_ActivateEventHandler Activate
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					_EventSinkHelper.m_ActivateDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_ActivateDelegate != null && _EventSinkHelper.m_ActivateDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// KeyDown handlers are advised and removed one at a time, like the other events.
		/// </summary>
		public event __CVBContainerEvents_KeyDownEventHandler KeyDown
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					_EventSinkHelper.m_KeyDownDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_KeyDownDelegate != null && _EventSinkHelper.m_KeyDownDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// KeyPress uses its own helper field; removal compares only against that field.
		/// </summary>
		public event __CVBContainerEvents_KeyPressEventHandler KeyPress
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					_EventSinkHelper.m_KeyPressDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_KeyPressDelegate != null && _EventSinkHelper.m_KeyPressDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// KeyUp follows the identical add and remove sequence.
		/// </summary>
		public event __CVBContainerEvents_KeyUpEventHandler KeyUp
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					_EventSinkHelper.m_KeyUpDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_KeyUpDelegate != null && _EventSinkHelper.m_KeyUpDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// QueryUnload is the last event here. Removing its last helper, like any event's, drops
		/// the shared connection for all events.
		/// </summary>
		public event __CVBContainerEvents_QueryUnloadEventHandler QueryUnload
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CVBContainerEvents_SinkHelper _EventSinkHelper = new __CVBContainerEvents_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					_EventSinkHelper.m_QueryUnloadDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CVBContainerEvents_SinkHelper _EventSinkHelper = (__CVBContainerEvents_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_QueryUnloadDelegate != null && _EventSinkHelper.m_QueryUnloadDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// The cast fails with InvalidCastException if the object does not expose
		/// IConnectionPointContainer. No connection is made until the first add.
		/// </summary>
		public __CVBContainerEvents_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		public void Dispose()
		{
			// The connection point and helper list are passed by reference to the shared release
			// routine, which can therefore replace the fields' values. Finalize, looked up on
			// object, is then invoked by reflection, and the collector is told not to finalize the
			// provider.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
