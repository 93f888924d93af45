/*
 * Pairs a sink for folder move events with a provider that subscribes handlers to them over a COM
 * connection point. The sink holds one delegate per event plus the cookie from Advise, and each
 * event method forwards to its delegate or returns when that is null. The provider uses the same
 * lazy Init, one Advise per handler, and last-sink teardown as the explorer provider, with its own
 * interface ID and two events.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
using Microsoft.Office.Interop.Outlook;

namespace Microsoft.Office.Interop.Outlook
{
	/// <summary>
	/// Each instance is the object handed to Advise; the provider's add methods set one delegate
	/// slot per instance.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class MAPIFolderEvents_12_SinkHelper : MAPIFolderEvents_12
	{
		public MAPIFolderEvents_12_BeforeFolderMoveEventHandler m_BeforeFolderMoveDelegate;
		public MAPIFolderEvents_12_BeforeItemMoveEventHandler m_BeforeItemMoveDelegate;
		/// <summary>
		/// Cookie from Advise, kept so the provider can Unadvise this sink; 0 until the provider
		/// sets it.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// cancel is passed by ref, so a value the handler writes to it reaches the caller of this
		/// method.
		/// </summary>
		public void BeforeFolderMove(MAPIFolder moveTo, ref bool cancel)
		{
			if (m_BeforeFolderMoveDelegate == null)
			{
				return;
			}
			m_BeforeFolderMoveDelegate.Invoke(moveTo, ref cancel);
		}

		/// <summary>
		/// item arrives untyped as object and is passed through unchanged, along with the ref
		/// cancel flag.
		/// </summary>
		public void BeforeItemMove(object item, MAPIFolder moveTo, ref bool cancel)
		{
			if (m_BeforeItemMoveDelegate == null)
			{
				return;
			}
			m_BeforeItemMoveDelegate.Invoke(item, moveTo, ref cancel);
		}

		/// <summary>
		/// Internal, so only this assembly creates sinks; all slots start null, so every event
		/// method returns at once until a delegate is set.
		/// </summary>
		internal MAPIFolderEvents_12_SinkHelper()
		{
			m_dwCookie = 0;
			m_BeforeFolderMoveDelegate = null;
			m_BeforeItemMoveDelegate = null;
		}
	}

	internal sealed partial class MAPIFolderEvents_12_EventProvider : MAPIFolderEvents_12_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint result = null;
			// These bytes differ from the explorer provider's, so a different connection point is
			// looked up on the container.
			Guid riid = new Guid(new byte[16]
			{
				247,
				48,
				6,
				0,
				0,
				0,
				0,
				0,
				192,
				0,
				0,
				0,
				0,
				0,
				0,
				70
			});
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out result);
			m_ConnectionPoint = result;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Lazily runs Init, advises a new sink, then stores its cookie and handler before listing
		/// it.
		/// </summary>
		public void add_BeforeFolderMove(MAPIFolderEvents_12_BeforeFolderMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				MAPIFolderEvents_12_SinkHelper sinkObject = new MAPIFolderEvents_12_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_BeforeFolderMoveDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// count of 1, read before RemoveAt, means this was the last sink, so the connection point
		/// is released and both fields are cleared.
		/// </summary>
		public void remove_BeforeFolderMove(MAPIFolderEvents_12_BeforeFolderMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						MAPIFolderEvents_12_SinkHelper eventSinkHelper = (MAPIFolderEvents_12_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_BeforeFolderMoveDelegate != null && eventSinkHelper.m_BeforeFolderMoveDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// A new sink and connection per call, so duplicate handlers need as many removes.
		/// </summary>
		public void add_BeforeItemMove(MAPIFolderEvents_12_BeforeItemMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				MAPIFolderEvents_12_SinkHelper sinkObject = new MAPIFolderEvents_12_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_BeforeItemMoveDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only the BeforeItemMove slot; sinks for BeforeFolderMove are skipped.
		/// </summary>
		public void remove_BeforeItemMove(MAPIFolderEvents_12_BeforeItemMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						MAPIFolderEvents_12_SinkHelper eventSinkHelper = (MAPIFolderEvents_12_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_BeforeItemMoveDelegate != null && eventSinkHelper.m_BeforeItemMoveDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cast throws if container lacks IConnectionPointContainer.
		/// </summary>
		public MAPIFolderEvents_12_EventProvider(object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		/// <summary>
		/// Only suppresses finalization.
		/// </summary>
		public void Dispose()
		{
			GC.SuppressFinalize(this);
		}
	}
}
