/*
 * Bridges COM connection-point events to .NET delegates, with sink helpers for four COM event
 * interfaces and event providers for three of them. Each provider wraps an object cast to
 * IConnectionPointContainer. The first subscription looks up one connection point and creates a
 * helper list. Each added handler then gets a fresh sink helper, which is advised and keeps its
 * cookie. When the COM source calls a sink method, the helper invokes its stored delegate and
 * passes ref arguments through, so a handler's writes go back to the caller. Removal unadvises the
 * first helper whose delegate equals the one given, and removing the last helper releases the
 * connection point so the next add starts over.
 */
namespace ValraTro
{
	using System;
	using System.Collections;
	using System.Windows.Forms;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;

	/// <summary>
	/// Summary description for __CDefActivator_SinkHelper.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType( (short) (TypeLibTypeFlags.FHidden) )]
	public sealed class __CDefActivator_SinkHelper : __CDefActivator
	{
		/// <summary>
		/// The single handler this helper forwards to; it stays null until the provider's add
		/// method sets it, and Activate does nothing while it is null.
		/// </summary>
		public __CDefActivator_ActivateEventHandler m_ActivateDelegate = null;
		/// <summary>
		/// Cookie returned by Advise for this helper instance; remove_Activate hands it back to
		/// Unadvise, so it must belong to this exact registration.
		/// </summary>
		public int m_dwCookie = 0;

		/// <summary>
		/// Internal constructor, so helpers are created only inside this assembly, by the event
		/// provider, one per subscription.
		/// </summary>
		internal __CDefActivator_SinkHelper()
		{
		}

		/// <summary>
		/// Called through the COM event interface. param2 goes by ref into the delegate, so a value
		/// the handler writes there is what the caller sees after the call returns; with no handler
		/// it keeps its incoming value.
		/// </summary>
		public void Activate ( Object param0, System.Int32 param1, ref System.Boolean param2 )
		{
			if ( m_ActivateDelegate != null )
			{
				m_ActivateDelegate ( param0, param1, ref param2 );
			}
		}

	}
	/// <summary>
	/// Summary description for __CDefActivator_EventProvider.
	/// </summary>
	internal sealed partial class __CDefActivator_EventProvider :  __CDefActivator_Event, IDisposable
	{
		/// <summary>
		/// Source object given to the constructor; only Init uses it, to find the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One sink helper per added handler, in the order added; null before the first add and
		/// again after the last removal.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Lazily found connection point; null means not yet found or already released, and
		/// add_Activate uses that null to decide to call Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for the interface id built from the byte array and starts
		/// an empty helper list; callers hold the lock and call it only while m_ConnectionPoint is
		/// null.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint;
      Guid g = new Guid(new byte [] { 0xb3, 0x96, 0x50, 0x18, 0x93, 0xe6, 0x4b, 0x43, 0x99, 0xa5, 0xb5, 0xa4, 0x41, 0x29, 0x5f, 0xe5 });
			// g is passed by ref as the signature requires; the found connection point comes back
			// through the out parameter.
			m_ConnectionPointContainer.FindConnectionPoint ( ref g, out connectionPoint );
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each call creates its own sink and its own Advise, so adding the same delegate twice
		/// gives two registrations and two calls per event.
		/// </summary>
		public void add_Activate(__CDefActivator_ActivateEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					// Runs on the first subscription, or the first one after every handler was
					// removed.
					Init();
				}
				__CDefActivator_SinkHelper helper = new __CDefActivator_SinkHelper();
				int cookie = 0;
				// The delegate is stored only after Advise returns, so an event arriving in
				// between finds a null delegate and is ignored; if Advise throws, nothing is added
				// to the list.
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_ActivateDelegate = newDelegate;
				// remove_Activate finds helpers only through this list, so this is what later lets
				// the registration be undone.
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Searches helpers from the front and removes only the first whose delegate equals
		/// oldDelegate; an unknown or null delegate leaves everything unchanged.
		/// </summary>
		public void remove_Activate(__CDefActivator_ActivateEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					// lCount is the count before removal, so lCount <= 1 below means the list has
					// just become empty. Example: one handler gives lCount = 1, RemoveAt empties
					// the list, and the connection point is released.
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CDefActivator_SinkHelper helper = (__CDefActivator_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_ActivateDelegate != null && helper.m_ActivateDelegate.Equals(oldDelegate) )
						{
							// Removing while stepping forward by index skips nothing because the
							// loop breaks right after.
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								// Drops the runtime's reference to the connection point; both
								// fields are then nulled so the next add_Activate calls Init
								// again.
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// The cast fails here, at construction, if container does not implement
		/// IConnectionPointContainer, rather than at the first subscription; no COM call is made
		/// yet.
		/// </summary>
		public __CDefActivator_EventProvider(Object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) container;
		}

		public void Dispose()
		{
			// Passes both fields by reference to the shared release routine, so it can change them
			// on this instance.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			GC.SuppressFinalize(this);
		}
        /// <summary>
        /// Explicit implementation routes += and -= on __CDefActivator_Event to the methods above,
        /// which do the locking and the COM registration.
        /// </summary>
        event __CDefActivator_ActivateEventHandler __CDefActivator_Event.Activate { add { add_Activate(value); } remove { remove_Activate(value); } }
	}
	/// <summary>
	/// Summary description for __ISegmentAddWiz_SinkHelper.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType( (short) (TypeLibTypeFlags.FHidden) )]
	public sealed class __ISegmentAddWiz_SinkHelper : __ISegmentAddWiz
	{
		/// <summary>
		/// Parameterless handler invoked by ShowStructure; null until the provider sets it.
		/// </summary>
		public __ISegmentAddWiz_ShowStructureEventHandler m_ShowStructureDelegate = null;
		/// <summary>
		/// Registration cookie from Advise, used by remove_ShowStructure to unadvise this helper.
		/// </summary>
		public int m_dwCookie = 0;

		internal __ISegmentAddWiz_SinkHelper()
		{
		}

		/// <summary>
		/// No arguments cross this call, so nothing flows back to the caller; a null delegate makes
		/// it a no-op.
		/// </summary>
		public void ShowStructure()
		{
			if ( m_ShowStructureDelegate != null )
			{
				m_ShowStructureDelegate ();
			}
		}
	}
	/// <summary>
	/// Summary description for __ISegmentAddWiz_EventProvider.
	/// </summary>
	internal sealed partial class __ISegmentAddWiz_EventProvider :  __ISegmentAddWiz_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Same lazy lookup as the activator provider, but against the interface id built from this
		/// provider's own bytes.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint;
      Guid g = new Guid(new byte [] { 0x07, 0x67, 0x6f, 0x37, 0xed, 0x25, 0xe0, 0x45, 0xb1, 0x2d, 0xd9, 0x53, 0x74, 0xc0, 0xac, 0x07 });
			m_ConnectionPointContainer.FindConnectionPoint ( ref g, out connectionPoint );
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Registers a new sink per handler under the lock, creating the connection point on
		/// demand.
		/// </summary>
		public void add_ShowStructure(__ISegmentAddWiz_ShowStructureEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__ISegmentAddWiz_SinkHelper helper = new __ISegmentAddWiz_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_ShowStructureDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Unadvises and drops the first helper holding oldDelegate; when it was the last one, the
		/// connection point is released and both fields are reset to null.
		/// </summary>
		public void remove_ShowStructure(__ISegmentAddWiz_ShowStructureEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__ISegmentAddWiz_SinkHelper helper = (__ISegmentAddWiz_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_ShowStructureDelegate != null && helper.m_ShowStructureDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							// Unadvise uses the cookie saved when this helper was added.
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Stores the container only; lookup waits until the first handler is added.
		/// </summary>
		public __ISegmentAddWiz_EventProvider(Object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) container;
		}

		public void Dispose()
		{
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			GC.SuppressFinalize(this);
		}
        /// <summary>
        /// Maps the interface event onto add_ShowStructure and remove_ShowStructure.
        /// </summary>
        event __ISegmentAddWiz_ShowStructureEventHandler __ISegmentAddWiz_Event.ShowStructure { add { add_ShowStructure(value); } remove { remove_ShowStructure(value); } }
	}
	/// <summary>
	/// Summary description for __CPhoenixAppEvents_SinkHelper.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType( (short) (TypeLibTypeFlags.FHidden) )]
	public sealed class __CPhoenixAppEvents_SinkHelper : __CPhoenixAppEvents
	{
		/// <summary>
		/// One delegate field per event of the interface, but each add method sets only one field
		/// in the helper it creates. Every helper therefore receives every event and forwards only
		/// its own; the null checks turn the other callbacks into no-ops.
		/// </summary>
		public __CPhoenixAppEvents_IsPhoenixAvailableEventHandler m_IsPhoenixAvailableDelegate = null;
		public __CPhoenixAppEvents_ShowTemplateEditorEventHandler m_ShowTemplateEditorDelegate = null;
		public __CPhoenixAppEvents_ShowSessionDateSelectorEventHandler m_ShowSessionDateSelectorDelegate = null;
		public __CPhoenixAppEvents_SessionDateChangedEventHandler m_SessionDateChangedDelegate = null;
		public __CPhoenixAppEvents_RequestNewPrintViewerInstanceEventHandler m_RequestNewPrintViewerInstanceDelegate = null;
		public __CPhoenixAppEvents_RequestNewLabelsWizardInstanceEventHandler m_RequestNewLabelsWizardInstanceDelegate = null;
		public __CPhoenixAppEvents_ShowSelectAPictureEventHandler m_ShowSelectAPictureDelegate = null;
		public __CPhoenixAppEvents_ShowReportEventHandler m_ShowReportDelegate = null;
		public __CPhoenixAppEvents_EmployeePayCodesChangedEventHandler m_EmployeePayCodesChangedDelegate = null;
		/// <summary>
		/// Cookie from the Advise that registered this helper, whichever event it was created for.
		/// </summary>
		public int m_dwCookie = 0;

		internal __CPhoenixAppEvents_SinkHelper()
		{
		}

		/// <summary>
		/// param0 is by ref, so the handler's write reaches the COM caller; with no handler the
		/// incoming value is returned unchanged.
		/// </summary>
		public void IsPhoenixAvailable ( ref System.Boolean param0 )
		{
			if ( m_IsPhoenixAvailableDelegate != null )
			{
				m_IsPhoenixAvailableDelegate ( ref param0 );
			}
		}

		/// <summary>
		/// param2 is the only ref argument here; param0 and param1 are passed in unchanged.
		/// </summary>
		public void ShowTemplateEditor ( String param0, String param1, ref String param2 )
		{
			if ( m_ShowTemplateEditorDelegate != null )
			{
				m_ShowTemplateEditorDelegate ( param0, param1, ref param2 );
			}
		}

		public void ShowSessionDateSelector ()
		{
			if ( m_ShowSessionDateSelectorDelegate != null )
			{
				m_ShowSessionDateSelectorDelegate ();
			}
		}

		public void SessionDateChanged ()
		{
			if ( m_SessionDateChangedDelegate != null )
			{
				m_SessionDateChangedDelegate ();
			}
		}

		/// <summary>
		/// Through the ref argument the handler can supply a SyraLia.IPrintViewerForm, which the
		/// caller then receives.
		/// </summary>
		public void RequestNewPrintViewerInstance ( ref SyraLia.IPrintViewerForm param0 )
		{
			if ( m_RequestNewPrintViewerInstanceDelegate != null )
			{
				m_RequestNewPrintViewerInstanceDelegate ( ref param0 );
			}
		}

		/// <summary>
		/// Same ref pass-through as RequestNewPrintViewerInstance, for a SyraLia.ILabelsWizardForm.
		/// </summary>
		public void RequestNewLabelsWizardInstance ( ref SyraLia.ILabelsWizardForm param0 )
		{
			if ( m_RequestNewLabelsWizardInstanceDelegate != null )
			{
				m_RequestNewLabelsWizardInstanceDelegate ( ref param0 );
			}
		}

		/// <summary>
		/// Here the ref argument comes first and param1 is in-only, the reverse of
		/// ShowTemplateEditor's order.
		/// </summary>
		public void ShowSelectAPicture ( ref String param0, String param1 )
		{
			if ( m_ShowSelectAPictureDelegate != null )
			{
				m_ShowSelectAPictureDelegate ( ref param0, param1 );
			}
		}

		/// <summary>
		/// All eight arguments pass straight through; param4 and param6 are ref, so the handler may
		/// replace the properties object and set the bool for the caller.
		/// </summary>
		public void ShowReport ( String param0, DateTime param1, DateTime param2, SyraLia.DateListEnum param3, ref LormeVio.CProperties param4, bool param5, ref bool param6, bool param7 )
		{
			if ( m_ShowReportDelegate != null )
			{
				m_ShowReportDelegate ( param0, param1, param2, param3, ref param4, param5, ref param6, param7 );
			}
		}

		/// <summary>
		/// Forwards the int argument unchanged.
		/// </summary>
		public void EmployeePayCodesChanged ( int param0 )
		{
			if ( m_EmployeePayCodesChangedDelegate != null )
			{
				m_EmployeePayCodesChangedDelegate ( param0 );
			}
		}
	}
	/// <summary>
	/// Summary description for __CPhoenixAppEvents_EventProvider.
	/// </summary>
	internal sealed partial class __CPhoenixAppEvents_EventProvider :  __CPhoenixAppEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Shared by all nine add/remove pairs: one connection point and one helper list serve
		/// every event of this interface.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Finds the single connection point for this interface and resets the helper list; called
		/// under the lock by whichever add method runs first.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint;
      Guid g = new Guid(new byte [] { 0xac, 0x39, 0x9d, 0x40, 0x52, 0x23, 0x24, 0x4b, 0x85, 0x2d, 0x3f, 0xb8, 0x90, 0x3f, 0xce, 0x55 });
			m_ConnectionPointContainer.FindConnectionPoint ( ref g, out connectionPoint );
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Every event kind uses the same add pattern; the helper is advised for the whole
		/// interface even though it forwards only IsPhoenixAvailable.
		/// </summary>
		public void add_IsPhoenixAvailable(__CPhoenixAppEvents_IsPhoenixAvailableEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_IsPhoenixAvailableDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Matches only on m_IsPhoenixAvailableDelegate; helpers added for other events are skipped
		/// because that field is null in them.
		/// </summary>
		public void remove_IsPhoenixAvailable(__CPhoenixAppEvents_IsPhoenixAvailableEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_IsPhoenixAvailableDelegate != null && helper.m_IsPhoenixAvailableDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							// lCount counts helpers of every event kind, so the connection point
							// is released only when the last handler of any kind goes. Example:
							// one IsPhoenixAvailable and one ShowReport handler give lCount = 2,
							// so removing either keeps the connection point.
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Only m_ShowTemplateEditorDelegate is set on the new helper.
		/// </summary>
		public void add_ShowTemplateEditor(__CPhoenixAppEvents_ShowTemplateEditorEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_ShowTemplateEditorDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Removes the first helper whose ShowTemplateEditor delegate equals oldDelegate, then
		/// unadvises it.
		/// </summary>
		public void remove_ShowTemplateEditor(__CPhoenixAppEvents_ShowTemplateEditorEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_ShowTemplateEditorDelegate != null && helper.m_ShowTemplateEditorDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern for ShowSessionDateSelector; only that field of the new helper is set.
		/// </summary>
		public void add_ShowSessionDateSelector(__CPhoenixAppEvents_ShowSessionDateSelectorEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_ShowSessionDateSelectorDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// An oldDelegate that was never added leaves the list and the connection point as they
		/// are.
		/// </summary>
		public void remove_ShowSessionDateSelector(__CPhoenixAppEvents_ShowSessionDateSelectorEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_ShowSessionDateSelectorDelegate != null && helper.m_ShowSessionDateSelectorDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Each SessionDateChanged handler gets its own advised helper and cookie.
		/// </summary>
		public void add_SessionDateChanged(__CPhoenixAppEvents_SessionDateChangedEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_SessionDateChangedDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Removing the last remaining helper of any kind also releases the shared connection
		/// point.
		/// </summary>
		public void remove_SessionDateChanged(__CPhoenixAppEvents_SessionDateChangedEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_SessionDateChangedDelegate != null && helper.m_SessionDateChangedDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Only the helper created here forwards RequestNewPrintViewerInstance, so each added
		/// handler can set the ref form once per event.
		/// </summary>
		public void add_RequestNewPrintViewerInstance(__CPhoenixAppEvents_RequestNewPrintViewerInstanceEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_RequestNewPrintViewerInstanceDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Delegate equality decides the match, so the same handler added twice needs two removals.
		/// </summary>
		public void remove_RequestNewPrintViewerInstance(__CPhoenixAppEvents_RequestNewPrintViewerInstanceEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_RequestNewPrintViewerInstanceDelegate != null && helper.m_RequestNewPrintViewerInstanceDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same add pattern for RequestNewLabelsWizardInstance.
		/// </summary>
		public void add_RequestNewLabelsWizardInstance(__CPhoenixAppEvents_RequestNewLabelsWizardInstanceEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_RequestNewLabelsWizardInstanceDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Finds the first matching helper, unadvises it by its cookie and stops.
		/// </summary>
		public void remove_RequestNewLabelsWizardInstance(__CPhoenixAppEvents_RequestNewLabelsWizardInstanceEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_RequestNewLabelsWizardInstanceDelegate != null && helper.m_RequestNewLabelsWizardInstanceDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same add pattern for ShowSelectAPicture.
		/// </summary>
		public void add_ShowSelectAPicture(__CPhoenixAppEvents_ShowSelectAPictureEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_ShowSelectAPictureDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Removal resets both shared fields only when no helper of any kind is left.
		/// </summary>
		public void remove_ShowSelectAPicture(__CPhoenixAppEvents_ShowSelectAPictureEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_ShowSelectAPictureDelegate != null && helper.m_ShowSelectAPictureDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same add pattern for ShowReport; its ref arguments flow through the helper's ShowReport
		/// method.
		/// </summary>
		public void add_ShowReport(__CPhoenixAppEvents_ShowReportEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_ShowReportDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Matches on m_ShowReportDelegate only.
		/// </summary>
		public void remove_ShowReport(__CPhoenixAppEvents_ShowReportEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_ShowReportDelegate != null && helper.m_ShowReportDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same add pattern for EmployeePayCodesChanged.
		/// </summary>
		public void add_EmployeePayCodesChanged(__CPhoenixAppEvents_EmployeePayCodesChangedEventHandler newDelegate)
		{
			lock (this)
			{
				if ( m_ConnectionPoint == null )
				{
					Init();
				}
				__CPhoenixAppEvents_SinkHelper helper = new __CPhoenixAppEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise ( helper, out cookie );
				helper.m_dwCookie = cookie;
				helper.m_EmployeePayCodesChangedDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Last pair: same search, unadvise and release-when-empty steps as the others.
		/// </summary>
		public void remove_EmployeePayCodesChanged(__CPhoenixAppEvents_EmployeePayCodesChangedEventHandler oldDelegate)
		{
			lock (this)
			{
				if ( m_aEventSinkHelpers != null )
				{
					int lCount = m_aEventSinkHelpers.Count;
					for ( int i = 0; i < lCount; i++ )
					{
						__CPhoenixAppEvents_SinkHelper helper = (__CPhoenixAppEvents_SinkHelper) m_aEventSinkHelpers[i];
						if ( helper.m_EmployeePayCodesChangedDelegate != null && helper.m_EmployeePayCodesChangedDelegate.Equals(oldDelegate) )
						{
							m_aEventSinkHelpers.RemoveAt ( i );
							m_ConnectionPoint.Unadvise ( helper.m_dwCookie );
							if ( lCount <= 1 )
							{
								Marshal.ReleaseComObject (m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Stores the container only; lookup waits until the first handler of any event is added.
		/// </summary>
		public __CPhoenixAppEvents_EventProvider(Object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) container;
		}

		public void Dispose()
		{
			// Releases through the shared routine, which receives the connection point and helper
			// list by reference.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			GC.SuppressFinalize(this);
		}
        /// <summary>
        /// Each explicit event of __CPhoenixAppEvents_Event maps onto its own add/remove pair; the
        /// order of these declarations has no effect.
        /// </summary>
        event __CPhoenixAppEvents_EmployeePayCodesChangedEventHandler __CPhoenixAppEvents_Event.EmployeePayCodesChanged { add { add_EmployeePayCodesChanged(value); } remove { remove_EmployeePayCodesChanged(value); } }
        event __CPhoenixAppEvents_IsPhoenixAvailableEventHandler __CPhoenixAppEvents_Event.IsPhoenixAvailable { add { add_IsPhoenixAvailable(value); } remove { remove_IsPhoenixAvailable(value); } }
        event __CPhoenixAppEvents_RequestNewLabelsWizardInstanceEventHandler __CPhoenixAppEvents_Event.RequestNewLabelsWizardInstance { add { add_RequestNewLabelsWizardInstance(value); } remove { remove_RequestNewLabelsWizardInstance(value); } }
        event __CPhoenixAppEvents_RequestNewPrintViewerInstanceEventHandler __CPhoenixAppEvents_Event.RequestNewPrintViewerInstance { add { add_RequestNewPrintViewerInstance(value); } remove { remove_RequestNewPrintViewerInstance(value); } }
        event __CPhoenixAppEvents_SessionDateChangedEventHandler __CPhoenixAppEvents_Event.SessionDateChanged { add { add_SessionDateChanged(value); } remove { remove_SessionDateChanged(value); } }
        event __CPhoenixAppEvents_ShowSelectAPictureEventHandler __CPhoenixAppEvents_Event.ShowSelectAPicture { add { add_ShowSelectAPicture(value); } remove { remove_ShowSelectAPicture(value); } }
        event __CPhoenixAppEvents_ShowSessionDateSelectorEventHandler __CPhoenixAppEvents_Event.ShowSessionDateSelector { add { add_ShowSessionDateSelector(value); } remove { remove_ShowSessionDateSelector(value); } }
        event __CPhoenixAppEvents_ShowReportEventHandler __CPhoenixAppEvents_Event.ShowReport { add { add_ShowReport(value); } remove { remove_ShowReport(value); } }
        event __CPhoenixAppEvents_ShowTemplateEditorEventHandler __CPhoenixAppEvents_Event.ShowTemplateEditor { add { add_ShowTemplateEditor(value); } remove { remove_ShowTemplateEditor(value); } }
	}
	/// <summary>
	/// Summary description for __CSecsEvntDispatch_SinkHelper.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType( (short) (TypeLibTypeFlags.FHidden) )]
	public sealed class __CSecsEvntDispatch_SinkHelper : __CSecsEvntDispatch
	{
		/// <summary>
		/// Handler for FormatValue, the only event field of this helper; null until set.
		/// </summary>
		public __CSecsEvntDispatch_FormatValueEventHandler m_FormatValueDelegate = null;
		/// <summary>
		/// Cookie for the Advise that registered this helper.
		/// </summary>
		public int m_dwCookie = 0;

		/// <summary>
		/// Internal constructor; instances are created only within this assembly.
		/// </summary>
		internal __CSecsEvntDispatch_SinkHelper()
		{
		}

		/// <summary>
		/// param2 and param3 are both ref, so the handler can return a bool and a string to the
		/// caller through them; param0 and param1 are in-only.
		/// </summary>
		public void FormatValue ( EvmeVio.ISection param0, EvmeVio.IMember param1, ref System.Boolean param2, ref String param3 )
		{
			if ( m_FormatValueDelegate != null )
			{
				m_FormatValueDelegate ( param0, param1, ref param2, ref param3 );
			}
		}
	}
}
