/*
 * Bridges Outlook COM connection-point events to .NET delegates. Each *_EventProvider wraps the
 * COM object passed to its constructor as an IConnectionPointContainer; the first add_ call looks
 * up one connection point by a fixed interface GUID, and every add_ then creates a fresh sink
 * helper, advises it on that point, stores the returned cookie and one delegate on it, and appends
 * it to a list. When the source raises an event, it calls the matching method on each advised
 * sink, and each sink forwards only to the delegate it holds, skipping null ones. A remove_ call
 * unadvises the first helper whose delegate for that event equals the handler, and once the list
 * empties releases the connection point so the next add_ starts over. All add_ and remove_ calls
 * on one provider lock the provider itself because they share the list and connection point.
 */
namespace Microsoft.Office.Interop.Outlook {
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Models a managed representation of the Outlook.SyncObjectEvents_SinkHelper COM class.
	///</summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class SyncObjectEvents_SinkHelper : SyncObjectEvents
	{
	
		/// <summary>
		/// Cookie returned by IConnectionPoint.Advise for this sink; the provider passes it to
		/// Unadvise to detach exactly this sink. It stays zero until Advise has set it.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// The providers' add_ methods set only one of these delegate fields per sink and leave the
		/// rest null, so a sink receives every event of the interface but forwards just one kind.
		/// </summary>
		public SyncObjectEvents_SyncStartEventHandler m_SyncStartDelegate;
		public SyncObjectEvents_ProgressEventHandler m_ProgressDelegate;
		public SyncObjectEvents_OnErrorEventHandler m_OnErrorDelegate;
		public SyncObjectEvents_SyncEndEventHandler m_SyncEndDelegate;

		
		/// <summary>
		/// Called by the COM source through the connection point; the null check turns an event
		/// this sink has no handler for into a no-op instead of a NullReferenceException.
		/// </summary>
		public void SyncStart()
		{
			if (m_SyncStartDelegate != null)
				m_SyncStartDelegate();
		}

		/// <summary>
		/// Passes the source's four arguments through unchanged; synchronizedCount is not checked
		/// against total here.
		/// </summary>
		public void Progress(OlSyncState status, string description, int synchronizedCount, int total)
		{
			if (m_ProgressDelegate != null)
				m_ProgressDelegate(status, description, synchronizedCount, total);

		}

		/// <summary>
		/// Forwards the error code and text as received; nothing is thrown or translated on the
		/// managed side.
		/// </summary>
		public void OnError(int code, string description)
		{
			if (m_OnErrorDelegate != null)
				m_OnErrorDelegate(code, description);

		}

		public void SyncEnd()
		{
			if (m_SyncEndDelegate != null)
				m_SyncEndDelegate();
		}
		/// <summary>
		/// Internal, so sinks are created only inside this assembly, such as by the event provider;
		/// the assignments restate the field defaults.
		/// </summary>
		internal SyncObjectEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_SyncStartDelegate = null;
			m_ProgressDelegate = null;
			m_OnErrorDelegate = null;
			m_SyncEndDelegate = null;
		}

	}//end of root class SyncObjectEvents_SinkHelper

	/// <summary>
	/// Provides methods to register and unregister .NET event handlers to receive events from COM local interface 'SyncObjectEvents'.
	///</summary>
	internal sealed partial class SyncObjectEvents_EventProvider : SyncObjectEvents_Event, IDisposable
	{
		/// <summary>
		/// Holds one helper per successful add_ call across all four events, in add order. It is
		/// null before the first add_ and again after the last helper is removed, which the remove_
		/// methods check before scanning.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;      /* list of SyncObjectEvents_SinkHelper */
		/// <summary>
		/// Set once by the constructor and kept for the provider's lifetime, so Init can run again
		/// after the connection point has been released.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Null means not initialized; the add_ methods test it to decide whether to call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		
		/// <summary>
		/// Looks up the source interface's connection point and starts an empty helper list. If
		/// FindConnectionPoint throws, neither field is assigned, so m_ConnectionPoint stays null
		/// and the next add_ tries again.
		/// </summary>
		private void Init()
		{
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
			// The byte-array Guid constructor builds the interface ID of the event source this
			// provider listens to; it must match what the COM object exposes or
			// FindConnectionPoint fails.
			Guid MYGUID_IEventSinkInterface = new Guid(new byte[] {
				(byte)0x85, (byte)0x30, (byte)0x06, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0xC0, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x46 });

			m_ConnectionPointContainer.FindConnectionPoint(ref MYGUID_IEventSinkInterface, out pConnectionPoint); 
			m_ConnectionPoint = pConnectionPoint;
			// Creating the list here rather than in the constructor pairs it with the connection
			// point: both are set together here and nulled together in the remove_ methods.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Adds a new delegate to the 'SyncStart' event.
		///</summary>
		public void add_SyncStart(SyncObjectEvents_SyncStartEventHandler eventHandler)
		{
			// Locking the provider serializes this with every other add_ and remove_ on the same
			// instance, since all of them change the shared list and connection point.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				// A new sink per handler rather than one shared sink: adding the same delegate
				// twice advises two sinks, and the handler then runs twice per event until it is
				// removed twice.
				SyncObjectEvents_SinkHelper sinkHelper = new SyncObjectEvents_SinkHelper();
				int ItemCookie = 0;
				// Advise runs before the cookie, delegate and list entry are recorded, so if it
				// throws nothing is added; a callback arriving before the delegate is assigned
				// hits the sink's null check.
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				// Kept on the sink so the matching remove_ can pass it to Unadvise.
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_SyncStartDelegate  = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'SyncStart' event.
		///</summary>
		public void remove_SyncStart(SyncObjectEvents_SyncStartEventHandler eventHandler)
		{
			lock(this)
			{
				// Null when nothing was ever added or after the last helper was removed; removing
				// is then a no-op.
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					// Count is read once before the loop, so after RemoveAt it still holds the
					// size before removal; the loop breaks right after removing, so it never
					// indexes past the shortened list.
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						SyncObjectEvents_SinkHelper eventSinkHelper = ((SyncObjectEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						// Helpers registered for other events have a null SyncStart delegate and
						// are skipped. Delegate Equals compares target and method, so a newly
						// created delegate for the same method on the same instance still matches.
						if (eventSinkHelper.m_SyncStartDelegate != null && 
							eventSinkHelper.m_SyncStartDelegate.Equals(eventHandler))
						{
							// Only the first match is removed; a handler added twice needs two
							// remove_ calls.
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // count is the size before removal, so this holds only when the
                            // removed helper was the last one of any event. Example: adding
                            // SyncStart and Progress handlers gives count 2; removing SyncStart
                            // keeps the point, then removing Progress sees count 1 and tears it
                            // down.
                            if (count <= 1)
                            {
                                // Releases the runtime callable wrapper reference to the
                                // connection point; nulling both fields afterwards makes the next
                                // add_ call Init again for a fresh point and list.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}
        
        


		/// <summary>
		/// Adds a new delegate to the 'Progress' event.
		///</summary>
		public void add_Progress(SyncObjectEvents_ProgressEventHandler eventHandler)
		{
			// Same registration sequence as add_SyncStart; only the delegate field set on the new
			// sink differs.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				SyncObjectEvents_SinkHelper sinkHelper = new SyncObjectEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_ProgressDelegate  = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'Progress' event.
		///</summary>
		public void remove_Progress(SyncObjectEvents_ProgressEventHandler eventHandler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						SyncObjectEvents_SinkHelper eventSinkHelper = ((SyncObjectEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						// Matches only helpers that carry a Progress delegate, so a sink added
						// through another event's add_ is never removed here even if its delegate
						// is equal.
						if (eventSinkHelper.m_ProgressDelegate != null && 
							eventSinkHelper.m_ProgressDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // True only when this was the last helper of any event, not merely the
                            // last Progress handler.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}
        
        
		/// <summary>
		/// Adds a new delegate to the 'OnError' event.
		///</summary>
		public void add_OnError(SyncObjectEvents_OnErrorEventHandler eventHandler)
		{
			// Shares the list and connection point with the other events, so OnError handlers
			// count toward the teardown check in every remove_ method.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				SyncObjectEvents_SinkHelper sinkHelper = new SyncObjectEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_OnErrorDelegate  = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'OnError' event.
		///</summary>
		public void remove_OnError(SyncObjectEvents_OnErrorEventHandler eventHandler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						SyncObjectEvents_SinkHelper eventSinkHelper = ((SyncObjectEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						// Only sinks added through add_OnError have this field set.
						if (eventSinkHelper.m_OnErrorDelegate != null && 
							eventSinkHelper.m_OnErrorDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}
        
		/// <summary>
		/// Adds a new delegate to the 'SyncEnd' event.
		///</summary>
		public void add_SyncEnd(SyncObjectEvents_SyncEndEventHandler eventHandler)
		{
			// Registers one more sink on the same connection point; events other than SyncEnd
			// reach it but do nothing.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				SyncObjectEvents_SinkHelper sinkHelper = new SyncObjectEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_SyncEndDelegate  = eventHandler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'SyncEnd' event.
		///</summary>
		public void remove_SyncEnd(SyncObjectEvents_SyncEndEventHandler eventHandler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						SyncObjectEvents_SinkHelper eventSinkHelper = ((SyncObjectEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						if (eventSinkHelper.m_SyncEndDelegate != null && 
							eventSinkHelper.m_SyncEndDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // As in the other remove_ methods, teardown waits until no helper of
                            // any event remains.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}

		/// <summary>
		/// Casts the supplied COM object to IConnectionPointContainer; the cast throws
		/// InvalidCastException if the object does not support that interface. No COM call happens
		/// until the first add_.
		/// </summary>
		public SyncObjectEvents_EventProvider(Object RCW)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(RCW);
		}

        /// <summary>
        /// Only calls GC.SuppressFinalize; sinks stay advised and the connection point stays held,
        /// since unadvising and release happen only in the remove_ methods.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
   
	}//end of root class SyncObjectEvents_EventProvider

	/// <summary>
	/// Models a managed representation of the Outlook.ExplorersEvents_SinkHelper COM class.
	///</summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class ExplorersEvents_SinkHelper : ExplorersEvents
	{
	
		/// <summary>
		/// Cookie from Advise, used by remove_NewExplorer to unadvise this sink.
		/// </summary>
		public int m_dwCookie;
		public ExplorersEvents_NewExplorerEventHandler m_NewExplorerDelegate;

		
		/// <summary>
		/// Receives the new explorer object from the source and hands it on as is; nothing happens
		/// when no handler is attached.
		/// </summary>
		public void NewExplorer(Explorer explorer)
		{
			if (m_NewExplorerDelegate != null)
				m_NewExplorerDelegate(explorer);

		}
		/// <summary>
		/// Internal constructor used by ExplorersEvents_EventProvider; the sink starts with no
		/// handler and no cookie.
		/// </summary>
		internal ExplorersEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_NewExplorerDelegate = null;
		}

	}//end of root class ExplorersEvents_SinkHelper

	/// <summary>
	/// Provides methods to register and unregister .NET event handlers to receive events from COM local interface 'ExplorersEvents'.
	///</summary>
	internal sealed partial class ExplorersEvents_EventProvider : ExplorersEvents_Event, IDisposable
	{
		/// <summary>
		/// One helper per add_NewExplorer call; with a single event here, its size is the number of
		/// attached handlers, duplicates included.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;      /* list of ExplorersEvents_SinkHelper */
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		
		/// <summary>
		/// Same lazy setup as the sync provider, with the ExplorersEvents interface ID.
		/// </summary>
		private void Init()
		{
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
			// Differs from the other providers only in this interface ID.
			Guid MYGUID_IEventSinkInterface = new Guid(new byte[] {
				(byte)0x78, (byte)0x30, (byte)0x06, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0xC0, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x46 });

			m_ConnectionPointContainer.FindConnectionPoint(ref MYGUID_IEventSinkInterface, out pConnectionPoint); 
			m_ConnectionPoint = pConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Adds a new delegate to the 'NewExplorer' event.
		///</summary>
		public void add_NewExplorer(ExplorersEvents_NewExplorerEventHandler eventHandler)
		{
			// Serializes with remove_NewExplorer, which may null the list and connection point.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				// Each handler gets its own sink and cookie, so handlers can be detached one at a
				// time.
				ExplorersEvents_SinkHelper sinkHelper = new ExplorersEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_NewExplorerDelegate  = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'NewExplorer' event.
		///</summary>
		public void remove_NewExplorer(ExplorersEvents_NewExplorerEventHandler eventHandler)
		{
			// A handler never added, or already removed, leaves the list unchanged.
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						ExplorersEvents_SinkHelper eventSinkHelper = ((ExplorersEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						// Equality follows delegate semantics, so passing a different method or
						// target finds nothing.
						if (eventSinkHelper.m_NewExplorerDelegate != null && 
							eventSinkHelper.m_NewExplorerDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // Here count 1 means the last NewExplorer handler is being removed,
                            // since this provider has no other event.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}

		/// <summary>
		/// Stores the container only; the connection point is fetched on the first add_NewExplorer.
		/// </summary>
		public ExplorersEvents_EventProvider(Object RCW)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(RCW);
		}

        /// <summary>
        /// Leaves sinks advised; detaching goes through remove_NewExplorer.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
   
	}//end of root class ExplorersEvents_EventProvider

	/// <summary>
	/// Models a managed representation of the Outlook.InspectorsEvents_SinkHelper COM class.
	///</summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class InspectorsEvents_SinkHelper : InspectorsEvents
	{
	
		/// <summary>
		/// Set from Advise and used only for Unadvise.
		/// </summary>
		public int m_dwCookie;
		public InspectorsEvents_NewInspectorEventHandler m_NewInspectorDelegate;

		
		/// <summary>
		/// Hands the inspector from the source to the delegate unchanged when one is attached.
		/// </summary>
		public void NewInspector(Inspector inspector)
		{
			if (m_NewInspectorDelegate != null)
				m_NewInspectorDelegate(inspector);

		}
		internal InspectorsEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_NewInspectorDelegate = null;
		}

	}//end of root class InspectorsEvents_SinkHelper

	/// <summary>
	/// Provides methods to register and unregister .NET event handlers to receive events from COM local interface 'InspectorsEvents'.
	///</summary>
	internal sealed partial class InspectorsEvents_EventProvider : InspectorsEvents_Event, IDisposable
	{
		/// <summary>
		/// Shared by add_NewInspector and remove_NewInspector under the provider lock; null means
		/// not initialized or fully torn down.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;      /* list of InspectorsEvents_SinkHelper */
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		
		/// <summary>
		/// Called from add_NewInspector when m_ConnectionPoint is null, either on first use or
		/// after the last handler was removed.
		/// </summary>
		private void Init()
		{
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
			Guid MYGUID_IEventSinkInterface = new Guid(new byte[] {
				(byte)0x79, (byte)0x30, (byte)0x06, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0xC0, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x46 });

			m_ConnectionPointContainer.FindConnectionPoint(ref MYGUID_IEventSinkInterface, out pConnectionPoint); 
			m_ConnectionPoint = pConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Adds a new delegate to the 'NewInspector' event.
		///</summary>
		public void add_NewInspector(InspectorsEvents_NewInspectorEventHandler eventHandler)
		{
			// Lock guards the check-then-Init step so two threads cannot both initialize.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				InspectorsEvents_SinkHelper sinkHelper = new InspectorsEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_NewInspectorDelegate  = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'NewInspector' event.
		///</summary>
		public void remove_NewInspector(InspectorsEvents_NewInspectorEventHandler eventHandler)
		{
			// Scans from the front, so of two equal handlers the earlier added one is removed
			// first.
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						InspectorsEvents_SinkHelper eventSinkHelper = ((InspectorsEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						// Skips sinks whose delegate is null, which can only be ones added with a
						// null handler.
						if (eventSinkHelper.m_NewInspectorDelegate != null && 
							eventSinkHelper.m_NewInspectorDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // Example: three handlers give count 3 and removing one keeps the
                            // point; only removing the sole remaining handler, count 1, releases
                            // it.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}

		/// <summary>
		/// The cast runs here, so an unsuitable object fails at construction rather than on first
		/// add.
		/// </summary>
		public InspectorsEvents_EventProvider(Object RCW)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(RCW);
		}

        /// <summary>
        /// Does not touch the connection point or sinks.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
   
	}//end of root class InspectorsEvents_EventProvider

	/// <summary>
	/// Models a managed representation of the Outlook.ItemsEvents_SinkHelper COM class.
	///</summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class ItemsEvents_SinkHelper : ItemsEvents
	{
	
		/// <summary>
		/// Cookie from Advise, passed back to Unadvise by the remove_ methods.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// Like the sync sink, each instance holds one of the three delegates as set by the
		/// provider.
		/// </summary>
		public ItemsEvents_ItemAddEventHandler m_ItemAddDelegate;
		public ItemsEvents_ItemChangeEventHandler m_ItemChangeDelegate;
		public ItemsEvents_ItemRemoveEventHandler m_ItemRemoveDelegate;

		
		/// <summary>
		/// The added item arrives typed as object; the handler must cast it to the concrete item
		/// type.
		/// </summary>
		public void ItemAdd(object item)
		{
			if (m_ItemAddDelegate != null)
				m_ItemAddDelegate(item);
		}

		public void ItemChange(object item)
		{
			if (m_ItemChangeDelegate != null)
				m_ItemChangeDelegate(item);

		}

		/// <summary>
		/// The source supplies no item for removals, so the handler only learns that one happened.
		/// </summary>
		public void ItemRemove()
		{
			if (m_ItemRemoveDelegate != null)
				m_ItemRemoveDelegate();

		}
		/// <summary>
		/// Internal constructor; all three delegates start null so unassigned events are ignored.
		/// </summary>
		internal ItemsEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ItemAddDelegate = null;
			m_ItemChangeDelegate = null;
			m_ItemRemoveDelegate = null;
		}

	}//end of root class ItemsEvents_SinkHelper

	/// <summary>
	/// Provides methods to register and unregister .NET event handlers to receive events from COM local interface 'ItemsEvents'.
	///</summary>
	internal sealed partial class ItemsEvents_EventProvider : ItemsEvents_Event, IDisposable
	{
		/// <summary>
		/// Holds helpers for ItemAdd, ItemChange and ItemRemove together in add order.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;      /* list of ItemsEvents_SinkHelper */
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		
		/// <summary>
		/// Same lazy setup as the other providers, with the ItemsEvents interface ID.
		/// </summary>
		private void Init()
		{
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
			Guid MYGUID_IEventSinkInterface = new Guid(new byte[] {
				(byte)0x77, (byte)0x30, (byte)0x06, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0xC0, (byte)0x00, (byte)0x00, (byte)0x00, 
				(byte)0x00, (byte)0x00, (byte)0x00, (byte)0x46 });

			m_ConnectionPointContainer.FindConnectionPoint(ref MYGUID_IEventSinkInterface, out pConnectionPoint); 
			m_ConnectionPoint = pConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Adds a new delegate to the 'ItemAdd' event.
		///</summary>
		public void add_ItemAdd(ItemsEvents_ItemAddEventHandler eventHandler)
		{
			// Same locking and lazy Init as add_SyncStart.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				// New sink per handler, carrying only the ItemAdd delegate.
				ItemsEvents_SinkHelper sinkHelper = new ItemsEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_ItemAddDelegate  = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'ItemAdd' event.
		///</summary>
		public void remove_ItemAdd(ItemsEvents_ItemAddEventHandler eventHandler)
		{
			// Lock keeps the scan and removal consistent with concurrent add_ calls.
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						ItemsEvents_SinkHelper eventSinkHelper = ((ItemsEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						// Only helpers carrying an ItemAdd delegate can match.
						if (eventSinkHelper.m_ItemAddDelegate != null && 
							eventSinkHelper.m_ItemAddDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // Teardown waits until no ItemAdd, ItemChange or ItemRemove helper
                            // remains.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}
        
        
		/// <summary>
		/// Adds a new delegate to the 'ItemChange' event.
		///</summary>
		public void add_ItemChange(ItemsEvents_ItemChangeEventHandler eventHandler)
		{
			// Same sequence as add_ItemAdd with the ItemChange delegate.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				ItemsEvents_SinkHelper sinkHelper = new ItemsEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_ItemChangeDelegate  = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'ItemChange' event.
		///</summary>
		public void remove_ItemChange(ItemsEvents_ItemChangeEventHandler eventHandler)
		{
			// Removes the first sink whose ItemChange delegate equals the handler and unadvises it
			// by cookie.
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						ItemsEvents_SinkHelper eventSinkHelper = ((ItemsEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						if (eventSinkHelper.m_ItemChangeDelegate != null && 
							eventSinkHelper.m_ItemChangeDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}
        
        
		/// <summary>
		/// Adds a new delegate to the 'ItemRemove' event.
		///</summary>
		public void add_ItemRemove(ItemsEvents_ItemRemoveEventHandler eventHandler)
		{
			// Same sequence with the ItemRemove delegate.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				ItemsEvents_SinkHelper sinkHelper = new ItemsEvents_SinkHelper();
				int ItemCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out ItemCookie);
				sinkHelper.m_dwCookie = ItemCookie;
				sinkHelper.m_ItemRemoveDelegate  = eventHandler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Removes a delegate from the 'ItemRemove' event.
		///</summary>
		public void remove_ItemRemove(ItemsEvents_ItemRemoveEventHandler eventHandler)
		{
			// Mirrors remove_ItemAdd for ItemRemove handlers.
			lock(this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int idx = 0;
					int count = m_aEventSinkHelpers.Count;
					while(idx < count)
					{
						ItemsEvents_SinkHelper eventSinkHelper = ((ItemsEvents_SinkHelper)(m_aEventSinkHelpers[idx]));
						if (eventSinkHelper.m_ItemRemoveDelegate != null && 
							eventSinkHelper.m_ItemRemoveDelegate.Equals(eventHandler))
						{
							m_aEventSinkHelpers.RemoveAt(idx);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // Example: one ItemAdd and one ItemRemove handler give count 2;
                            // removing ItemRemove keeps the point until ItemAdd goes too.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
							break;
						}
						idx = idx + 1;
					}
				}
			}
		}

		/// <summary>
		/// Keeps the container; the connection point is looked up on the first add_.
		/// </summary>
		public ItemsEvents_EventProvider(Object RCW)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(RCW);
		}

        /// <summary>
        /// Only suppresses finalization; sinks stay advised until removed.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
   
	}//end of root class ItemsEvents_EventProvider

	/// <summary>
	/// Models a managed representation of the Outlook._ViewsEvents_SinkHelper COM class.
	///</summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _ViewsEvents_SinkHelper : _ViewsEvents
	{
	
		/// <summary>
		/// Cookie from Advise, needed to unadvise this sink later.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// Each delegate runs only when set, so a sink can carry either or both.
		/// </summary>
		public _ViewsEvents_ViewAddEventHandler m_ViewAddDelegate;
		public _ViewsEvents_ViewRemoveEventHandler m_ViewRemoveDelegate;

		
		/// <summary>
		/// Forwards the added view from the source unchanged.
		/// </summary>
		public void ViewAdd(View viewAdded)
		{
			if (m_ViewAddDelegate != null)
				m_ViewAddDelegate(viewAdded);

		}

		/// <summary>
		/// Forwards the removed view the same way; nothing happens without a handler.
		/// </summary>
		public void ViewRemove(View viewRemoved)
		{
			if (m_ViewRemoveDelegate != null)
				m_ViewRemoveDelegate(viewRemoved);

		}
		/// <summary>
		/// Internal constructor; both delegates start null and the cookie zero until Advise sets
		/// it.
		/// </summary>
		internal _ViewsEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ViewAddDelegate = null;
			m_ViewRemoveDelegate = null;
		}

	}//end of root class _ViewsEvents_SinkHelper
}//end namespace
