/*
 * Subscribes .NET handlers to the COM events of an Outlook application object through the standard
 * COM connection point mechanism. The event provider keeps one connection point and a list of sink
 * helpers, and it shares them across every event it handles. Each add method gets the connection
 * point on first use, advises a new sink, and records the sink together with its cookie. Each
 * remove method unadvises the first sink whose handler matches, and it releases the connection
 * point once the last sink is gone. The sealed sink helper class implements the COM event
 * interface, and each of its methods forwards the call to the delegate stored for that event, if
 * one is set.
 */
namespace Microsoft.Office.Interop.Outlook
{
	using System.Runtime.InteropServices;

	internal sealed partial class ApplicationEvents_10_EventProvider : ApplicationEvents_10_Event, System.IDisposable
	{
		/// <summary>
		/// Set once by the constructor. Init queries it again each time the connection point has to
		/// be fetched, including after the last handler was removed and the point was released.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per subscribed handler, for all event kinds together. It is null
		/// before the first add and again after the last helper is removed.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// When this is null, no sink is advised. The add methods test it to decide whether Init
		/// must run first.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for the event interface named by the 16-byte GUID and
		/// starts a new, empty helper list. It runs only inside an add method's lock, and only
		/// while m_ConnectionPoint is null.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP;
			byte[] bGuid = new byte[16]
			{
				0x0e, 0x30, 0x06, 0x00, 0x00, 0x00, 0x00, 0x00, 0xc0, 0x00,
				0x00, 0x00, 0x00, 0x00, 0x00, 0x46
			};
			// The Guid byte-array constructor needs exactly 16 bytes; any other length throws
			// ArgumentException.
			System.Guid guid = new System.Guid(bGuid);
			// If the container has no connection point for this GUID, the COM failure comes back
			// as an exception that leaves the add method. m_ConnectionPoint then stays null, so
			// the next add tries again.
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pCP);
			m_ConnectionPoint = pCP;

			// A new list is made here because the last remove sets the field to null together with
			// the connection point.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each call creates its own sink and cookie, so adding the same handler twice gives two
		/// independent COM registrations, and both fire.
		/// </summary>
		public void add_ItemSend(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_ItemSendEventHandler handler)
		{
			// Every add and remove method locks the same object because they all change the shared
			// connection point and helper list.
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				// The cookie that Advise returns is the only way to end this registration later.
				// It is kept on the helper for the matching remove.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_ItemSendDelegate = handler;
				// The helper is listed only after Advise succeeds. If Advise throws, nothing is
				// recorded and the finally block still releases the lock.
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes at most one registration per call: the first helper whose ItemSend delegate
		/// equals the handler. A null or unknown handler matches nothing and changes no state.
		/// </summary>
		public void remove_ItemSend(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_ItemSendEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// A null list means nothing is subscribed, which can be before any add or after
				// the last remove.
				if (null != m_aEventSinkHelpers)
				{
					// The count is read before any removal, so it still includes the matched
					// helper. count == 1 then means the list has become empty.
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						// Helpers made for other events leave this delegate null, so the check
						// skips them.
						if (null != helper.m_ItemSendDelegate)
						{
							// Delegate equality compares the target and method, so a separately
							// created delegate for the same method on the same object still
							// matches.
							if (helper.m_ItemSendDelegate.Equals(handler))
							{
								// The helper leaves the list before Unadvise runs. If Unadvise
								// throws, the entry is already gone but the COM registration may
								// remain.
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								// Example: one helper was listed, so count is 1; after RemoveAt
								// the list is empty and the connection point is released. With 3
								// listed, 2 remain and the point stays open.
								if (count == 1)
								{
									// This drops the runtime wrapper's reference to the connection
									// point. Clearing both fields makes the next add run Init
									// again from scratch.
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// The loop must stop here: RemoveAt shifted the later items down,
								// and the bound still holds the old count, so going on would index
								// past the end.
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Works like add_ItemSend, except the new helper carries only a NewMail delegate.
		/// </summary>
		public void add_NewMail(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_NewMailEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_NewMailDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only helpers whose NewMail delegate is set. Other event kinds listed in the same
		/// list are passed over.
		/// </summary>
		public void remove_NewMail(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_NewMailEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_NewMailDelegate)
						{
							if (helper.m_NewMailDelegate.Equals(handler))
							{
								// The same rule as the other removes applies: leaving the list,
								// unadvising, and releasing when it is the last sink are shared by
								// every event kind.
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Registers a separate sink for the Reminder handler under the shared lock, and
		/// initializes lazily if no sink is currently advised.
		/// </summary>
		public void add_Reminder(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_ReminderEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_ReminderDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Releasing the connection point depends on the total helper count over all events, not on
		/// how many Reminder handlers exist.
		/// </summary>
		public void remove_Reminder(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_ReminderEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_ReminderDelegate)
						{
							if (helper.m_ReminderDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// One sink and cookie are made per OptionsPagesAdd handler. The helper's other delegates
		/// stay unset.
		/// </summary>
		public void add_OptionsPagesAdd(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_OptionsPagesAddEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OptionsPagesAddDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// If several helpers hold equal OptionsPagesAdd delegates, only the first one in list
		/// order is removed.
		/// </summary>
		public void remove_OptionsPagesAdd(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_OptionsPagesAddEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_OptionsPagesAddDelegate)
						{
							if (helper.m_OptionsPagesAddDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Adds a Startup handler the same way. If Init throws, nothing is advised or recorded.
		/// </summary>
		public void add_Startup(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_StartupEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_StartupDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Finds the Startup helper by delegate equality and unadvises it with its stored cookie.
		/// </summary>
		public void remove_Startup(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_StartupEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_StartupDelegate)
						{
							if (helper.m_StartupDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The Quit subscription uses its own advised sink, so it can be removed without touching
		/// other handlers.
		/// </summary>
		public void add_Quit(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_QuitEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_QuitDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// A second Quit handler equal to the first needs a second call to remove it.
		/// </summary>
		public void remove_Quit(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_QuitEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_QuitDelegate)
						{
							if (helper.m_QuitDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Each AdvancedSearchComplete handler gets its own helper with its own cookie.
		/// </summary>
		public void add_AdvancedSearchComplete(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_AdvancedSearchCompleteEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AdvancedSearchCompleteDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one AdvancedSearchComplete registration; an empty or null list makes the call do
		/// nothing.
		/// </summary>
		public void remove_AdvancedSearchComplete(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_AdvancedSearchCompleteEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_AdvancedSearchCompleteDelegate)
						{
							if (helper.m_AdvancedSearchCompleteDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Follows the same lazy-init, Advise, then record order as the other adds.
		/// </summary>
		public void add_AdvancedSearchStopped(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_AdvancedSearchStoppedEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AdvancedSearchStoppedDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// After this removal, the connection point is released only if no helper of any kind is
		/// left.
		/// </summary>
		public void remove_AdvancedSearchStopped(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_AdvancedSearchStoppedEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_AdvancedSearchStoppedDelegate)
						{
							if (helper.m_AdvancedSearchStoppedDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Adds a MAPILogonComplete handler; the helper stores the handler and the cookie from
		/// Advise.
		/// </summary>
		public void add_MAPILogonComplete(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_MAPILogonCompleteEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				ApplicationEvents_10_SinkHelper helper = new ApplicationEvents_10_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_MAPILogonCompleteDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Unadvises the first matching MAPILogonComplete helper and releases the point when the
		/// list becomes empty.
		/// </summary>
		public void remove_MAPILogonComplete(Microsoft.Office.Interop.Outlook.ApplicationEvents_10_MAPILogonCompleteEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i ++)
					{
						ApplicationEvents_10_SinkHelper helper = (ApplicationEvents_10_SinkHelper)m_aEventSinkHelpers[i];
						if (null != helper.m_MAPILogonCompleteDelegate)
						{
							if (helper.m_MAPILogonCompleteDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);

								if (count == 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only casts and stores the container; no connection point is fetched until the first add.
		/// A container that does not implement the connection point container interface throws
		/// InvalidCastException here.
		/// </summary>
		public ApplicationEvents_10_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		public void Dispose()
		{
			// Calls Object's non-public Finalize on this instance through reflection, then
			// suppresses finalization so the garbage collector does not queue this object for
			// finalization.
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			System.GC.SuppressFinalize(this);
		}
	}

	/// <summary>
	/// ClassInterfaceType.None means no class interface is generated for COM, so COM sees the
	/// methods only through the implemented event interface. FHidden marks the type as hidden in
	/// the type library.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class ApplicationEvents_11_SinkHelper : Microsoft.Office.Interop.Outlook.ApplicationEvents_11
	{
		/// <summary>
		/// The constructor is internal, so only this assembly can create helpers. Every delegate
		/// starts null and the cookie starts at 0, so calls that come in before a delegate is
		/// assigned do nothing.
		/// </summary>
		internal ApplicationEvents_11_SinkHelper()
		{
			m_dwCookie = 0;
			m_ItemSendDelegate = null;
			m_NewMailDelegate = null;
			m_ReminderDelegate = null;
			m_OptionsPagesAddDelegate = null;
			m_StartupDelegate = null;
			m_QuitDelegate = null;
			m_AdvancedSearchCompleteDelegate = null;
			m_AdvancedSearchStoppedDelegate = null;
			m_MAPILogonCompleteDelegate = null;
			m_NewMailExDelegate = null;
			m_AttachmentContextMenuDisplayDelegate = null;
			m_FolderContextMenuDisplayDelegate = null;
			m_StoreContextMenuDisplayDelegate = null;
			m_ShortcutContextMenuDisplayDelegate = null;
			m_ViewContextMenuDisplayDelegate = null;
			m_ItemContextMenuDisplayDelegate = null;
			m_ContextMenuCloseDelegate = null;
			m_ItemLoadDelegate = null;
			m_BeforeFolderSharingDialogDelegate = null;
		}

		/// <summary>
		/// The flag is passed by reference, so a value the handler writes goes back to the COM
		/// caller. Without a delegate, the flag is returned unchanged.
		/// </summary>
		public void ItemSend(object param0, ref bool param1)
		{
			if (m_ItemSendDelegate != null)
			{
				m_ItemSendDelegate(param0, ref param1);
			}
		}

		/// <summary>
		/// Calls for events without a delegate return quietly. A helper usually has only the one
		/// delegate that its subscription set.
		/// </summary>
		public void NewMail()
		{
			if (m_NewMailDelegate != null)
			{
				m_NewMailDelegate();
			}
		}

		public void Reminder(object param0)
		{
			if (m_ReminderDelegate != null)
			{
				m_ReminderDelegate(param0);
			}
		}

		public void OptionsPagesAdd(Microsoft.Office.Interop.Outlook.PropertyPages param0)
		{
			if (m_OptionsPagesAddDelegate != null)
			{
				m_OptionsPagesAddDelegate(param0);
			}
		}

		public void Startup()
		{
			if (m_StartupDelegate != null)
			{
				m_StartupDelegate();
			}
		}

		public void Quit()
		{
			if (m_QuitDelegate != null)
			{
				m_QuitDelegate();
			}
		}

		public void AdvancedSearchComplete(Microsoft.Office.Interop.Outlook.Search param0)
		{
			if (m_AdvancedSearchCompleteDelegate != null)
			{
				m_AdvancedSearchCompleteDelegate(param0);
			}
		}

		public void AdvancedSearchStopped(Microsoft.Office.Interop.Outlook.Search param0)
		{
			if (m_AdvancedSearchStoppedDelegate != null)
			{
				m_AdvancedSearchStoppedDelegate(param0);
			}
		}

		public void MAPILogonComplete()
		{
			if (m_MAPILogonCompleteDelegate != null)
			{
				m_MAPILogonCompleteDelegate();
			}
		}

		/// <summary>
		/// The string argument goes to the handler as the COM caller supplied it, with no checks.
		/// </summary>
		public void NewMailEx(string param0)
		{
			if (m_NewMailExDelegate != null)
			{
				m_NewMailExDelegate(param0);
			}
		}

		/// <summary>
		/// All the context-menu events pass the command bar first and the affected selection,
		/// folder, store, shortcut or view second, unchanged.
		/// </summary>
		public void AttachmentContextMenuDisplay(Microsoft.Office.Core.CommandBar param0, Microsoft.Office.Interop.Outlook.AttachmentSelection param1)
		{
			if (m_AttachmentContextMenuDisplayDelegate != null)
			{
				m_AttachmentContextMenuDisplayDelegate(param0, param1);
			}
		}

		public void FolderContextMenuDisplay(Microsoft.Office.Core.CommandBar param0, Microsoft.Office.Interop.Outlook.MAPIFolder param1)
		{
			if (m_FolderContextMenuDisplayDelegate != null)
			{
				m_FolderContextMenuDisplayDelegate(param0, param1);
			}
		}

		public void StoreContextMenuDisplay(Microsoft.Office.Core.CommandBar param0, Microsoft.Office.Interop.Outlook.Store param1)
		{
			if (m_StoreContextMenuDisplayDelegate != null)
			{
				m_StoreContextMenuDisplayDelegate(param0, param1);
			}
		}

		public void ShortcutContextMenuDisplay(Microsoft.Office.Core.CommandBar param0, Microsoft.Office.Interop.Outlook.OutlookBarShortcut param1)
		{
			if (m_ShortcutContextMenuDisplayDelegate != null)
			{
				m_ShortcutContextMenuDisplayDelegate(param0, param1);
			}
		}

		public void ViewContextMenuDisplay(Microsoft.Office.Core.CommandBar param0, Microsoft.Office.Interop.Outlook.View param1)
		{
			if (m_ViewContextMenuDisplayDelegate != null)
			{
				m_ViewContextMenuDisplayDelegate(param0, param1);
			}
		}

		public void ItemContextMenuDisplay(Microsoft.Office.Core.CommandBar param0, Microsoft.Office.Interop.Outlook.Selection param1)
		{
			if (m_ItemContextMenuDisplayDelegate != null)
			{
				m_ItemContextMenuDisplayDelegate(param0, param1);
			}
		}

		/// <summary>
		/// The context-menu kind reaches the handler as the enum value from the caller.
		/// </summary>
		public void ContextMenuClose(Microsoft.Office.Interop.Outlook.OlContextMenu param0)
		{
			if (m_ContextMenuCloseDelegate != null)
			{
				m_ContextMenuCloseDelegate(param0);
			}
		}

		public void ItemLoad(object param0)
		{
			if (m_ItemLoadDelegate != null)
			{
				m_ItemLoadDelegate(param0);
			}
		}

		/// <summary>
		/// As with ItemSend, the handler can change the by-reference flag, and the new value goes
		/// back to the caller.
		/// </summary>
		public void BeforeFolderSharingDialog(Microsoft.Office.Interop.Outlook.MAPIFolder param0, ref bool param1)
		{
			if (m_BeforeFolderSharingDialogDelegate != null)
			{
				m_BeforeFolderSharingDialogDelegate(param0, ref param1);
			}
		}

		/// <summary>
		/// These fields are public so the code that makes a helper can assign the one delegate it
		/// subscribes.
		/// </summary>
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_ItemSendEventHandler m_ItemSendDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_NewMailEventHandler m_NewMailDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_ReminderEventHandler m_ReminderDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_OptionsPagesAddEventHandler m_OptionsPagesAddDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_StartupEventHandler m_StartupDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_QuitEventHandler m_QuitDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_AdvancedSearchCompleteEventHandler m_AdvancedSearchCompleteDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_AdvancedSearchStoppedEventHandler m_AdvancedSearchStoppedDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_MAPILogonCompleteEventHandler m_MAPILogonCompleteDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_NewMailExEventHandler m_NewMailExDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_AttachmentContextMenuDisplayEventHandler m_AttachmentContextMenuDisplayDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_FolderContextMenuDisplayEventHandler m_FolderContextMenuDisplayDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_StoreContextMenuDisplayEventHandler m_StoreContextMenuDisplayDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_ShortcutContextMenuDisplayEventHandler m_ShortcutContextMenuDisplayDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_ViewContextMenuDisplayEventHandler m_ViewContextMenuDisplayDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_ItemContextMenuDisplayEventHandler m_ItemContextMenuDisplayDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_ContextMenuCloseEventHandler m_ContextMenuCloseDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_ItemLoadEventHandler m_ItemLoadDelegate;
		public Microsoft.Office.Interop.Outlook.ApplicationEvents_11_BeforeFolderSharingDialogEventHandler m_BeforeFolderSharingDialogDelegate;

		/// <summary>
		/// Holds the cookie from the connection point's Advise call, which is needed to unadvise
		/// this sink. It is 0 until it is set.
		/// </summary>
		public int m_dwCookie;
	}
}
