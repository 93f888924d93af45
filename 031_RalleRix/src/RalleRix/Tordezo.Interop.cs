/*
 * Connects .NET event handlers to a COM object's outgoing event interface through the standard
 * connection-point mechanism. The constructor keeps the object as an IConnectionPointContainer.
 * The first add call of any event, when no connection exists, looks up a single connection point
 * by interface ID and creates the shared sink list. Each add call advises a new
 * __CAppEvents_SinkHelper that carries one delegate and its cookie, and each remove call unadvises
 * the first matching helper and tears the connection down once the list empties. All add and
 * remove calls serialize on a lock on the instance, and the explicit __CAppEvents_Event events at
 * the end forward to these methods.
 */
namespace RalleRix
{
  using System;
  using System.Runtime.InteropServices;
  using System.Runtime.InteropServices.ComTypes;

  internal sealed partial class __CAppEvents_EventProvider : __CAppEvents_Event, IDisposable {

    /// <summary>
    /// Set once by the constructor and read only by Init to look up the connection point. It is
    /// never cleared here, so a later add can reconnect after the last handler has been removed.
    /// </summary>
    IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Holds one __CAppEvents_SinkHelper per successful add, across all events, in the order they
    /// were added. It is null until the first add runs Init, and null again after the last sink is
    /// removed. Each remove method checks for null before reading it.
    /// </summary>
    System.Collections.ArrayList m_aEventSinkHelpers ;
    /// <summary>
    /// The single connection point that every sink is advised on. Null means not connected: each
    /// add method tests it to decide whether Init must run first, and the last removal releases and
    /// clears it.
    /// </summary>
    IConnectionPoint m_ConnectionPoint ;

    /// <summary>
    /// Looks up the connection point for the event interface named by the 16-byte IID and starts an
    /// empty sink list. Callers invoke it only while holding the lock and only when
    /// m_ConnectionPoint is null, so it never overwrites a live connection or a populated list.
    /// </summary>
    private void Init()
    {
      IConnectionPoint tmpConnectionPoint = null;
      // The IID is built from raw bytes on each call. FindConnectionPoint takes it by ref, which
      // needs an assignable variable such as this local.
      Guid tmpIID = new Guid(new byte[]{0x48, 0xc6, 0x05, 0xb3, 0xca, 0x88, 0x10, 0x4e, 0xa2, 0x54, 0x61, 0xed, 0x9b, 0xa5, 0xca, 0x35});
      // The ComTypes declaration returns void, so a failed lookup surfaces as an exception. In
      // that case m_ConnectionPoint stays null, no list is created, and the calling add method
      // throws before it advises anything.
      m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
      m_ConnectionPoint = tmpConnectionPoint;
      // The list is created here so that it and the connection it tracks become non-null together.
      // The remove methods clear both together.
      m_aEventSinkHelpers = new System.Collections.ArrayList();
    }

    /// <summary>
    /// Subscribes a handler by giving it its own sink object, advised on the shared connection
    /// point. Adding the same handler twice creates two sinks with two cookies, and each one needs
    /// its own remove call.
    /// </summary>
    public void add_GetExpirationDateFromGuid(__CAppEvents_GetExpirationDateFromGuidEventHandler handler)
    {
      // Locks on the instance, so this add cannot interleave with any other add or remove. All of
      // them read and write the same connection point and list.
      lock(this)
      {
        // The connection is made lazily. The connection point is looked up only when the first
        // handler arrives, or again after the last one was removed and the connection released.
        if (m_ConnectionPoint == null )
          Init();

        // This method sets only the helper's GetExpirationDateFromGuid field, which is the only
        // field remove_GetExpirationDateFromGuid inspects.
        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Advise registers the helper with the source and returns a cookie that identifies this
        // connection. If Advise throws, nothing is stored or listed, but a connection point just
        // created by Init stays open with an empty list.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        // The cookie is kept on the helper because Unadvise needs the same value to disconnect
        // exactly this sink.
        tmpSinkHelper.m_dwCookie = cookie;
        // A null handler is still advised and listed. No remove call can match it, because the
        // remove loop skips helpers whose field is null.
        tmpSinkHelper.m_GetExpirationDateFromGuidDelegate = handler;
        // Listing the helper keeps a managed reference to it and lets the remove methods find it.
        // The sinkCount those methods read is the size of this list.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Unsubscribes one occurrence of the handler: the first listed helper whose
    /// GetExpirationDateFromGuid delegate equals it is unadvised and dropped. If no helper matches,
    /// or nothing was ever added, the call returns without changing anything.
    /// </summary>
    public void remove_GetExpirationDateFromGuid(__CAppEvents_GetExpirationDateFromGuidEventHandler handler )
    {
      lock(this)
      {
        // The list is null before any add and after the last sink has been removed. In both cases
        // there is nothing to unsubscribe.
        if (m_aEventSinkHelpers != null )
        {
          // Example: the list [ShowForm sink, GetExpirationDateFromGuid sink] gives sinkCount = 2.
          // The loop skips index 0 because its GetExpirationDateFromGuid field is null, and
          // matches at index 1.
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            // Every add method puts only __CAppEvents_SinkHelper objects in this list, and this
            // cast relies on that.
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Delegate.Equals compares target and method (the whole invocation list for a
            // multicast delegate), so a delegate built again from the same method and instance
            // still matches. The null test comes first because helpers for other events leave this
            // field null.
            if (tmpSinkHelper.m_GetExpirationDateFromGuidDelegate != null && tmpSinkHelper.m_GetExpirationDateFromGuidDelegate.Equals(handler) )
            {
              // The helper is removed from the list before Unadvise. If Unadvise throws, the
              // helper is already gone from the list and the teardown below is skipped.
              m_aEventSinkHelpers.RemoveAt(i);
              // Uses the cookie saved by the add method, so only this sink is disconnected and
              // other sinks on the same connection point stay advised.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              // sinkCount is the count before removal, so sinkCount <= 1 means the list has just become empty.
              // Example: one sink, sinkCount = 1, the list is now 0, and the connection is dropped. With
              // three sinks across any events, sinkCount = 3 and the connection stays.
              if (sinkCount <= 1)
              {
                // Drops the runtime wrapper's reference to the connection point once no sink needs
                // it.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                // Clearing both fields together puts the provider back in its never-connected
                // state, so the next add of any event runs Init again.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              // Without this, the loop would go on to read index sinkCount-1 of a shortened list, or
              // read the list after it was set to null.
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Follows the same subscription path as the other add methods and stores the handler in
    /// m_RequestDesignerObjectHandlerDelegate. The helper joins the one shared list, whatever event
    /// it serves.
    /// </summary>
    public void add_RequestDesignerObjectHandler(__CAppEvents_RequestDesignerObjectHandlerEventHandler handler)
    {
      lock(this)
      {
        // Both fields are set together by Init and cleared together by the remove methods, so this
        // null test is enough to tell whether a connection exists.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Advise gives the source this helper as the sink. The cookie it returns is the only key
        // Unadvise later accepts for that sink.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestDesignerObjectHandlerDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first helper, in list order, whose m_RequestDesignerObjectHandlerDelegate equals
    /// the handler. Later duplicates stay advised until further remove calls.
    /// </summary>
    public void remove_RequestDesignerObjectHandler(__CAppEvents_RequestDesignerObjectHandlerEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Only this event's delegate field is compared, so a sink advised for another event is
            // never removed here.
            if (tmpSinkHelper.m_RequestDesignerObjectHandlerDelegate != null && tmpSinkHelper.m_RequestDesignerObjectHandlerDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // The list is set to null rather than emptied, and the null test at the top of
                // every remove method depends on that to return early.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Advises one new sink per call for RequestDesignerObjectCustomPermissions. The cookie and
    /// handler are placed on the helper only after Advise succeeds.
    /// </summary>
    public void add_RequestDesignerObjectCustomPermissions(__CAppEvents_RequestDesignerObjectCustomPermissionsEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Runs while the lock is held, so the cookie and handler assignments and the list insert
        // finish before any remove call can search the list.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestDesignerObjectCustomPermissionsDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removing the last RequestDesignerObjectCustomPermissions handler keeps the connection open
    /// while any other event still has a sink, because sinkCount counts the whole list.
    /// </summary>
    public void remove_RequestDesignerObjectCustomPermissions(__CAppEvents_RequestDesignerObjectCustomPermissionsEventHandler handler )
    {
      // The lock makes the count, search, removal and possible teardown a single step with respect
      // to every other add and remove call.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Example: the list [A, RequestDesignerObjectCustomPermissions(h)] with h removed
            // matches at index 1. The count was 2, so the connection stays open for A.
            if (tmpSinkHelper.m_RequestDesignerObjectCustomPermissionsDelegate != null && tmpSinkHelper.m_RequestDesignerObjectCustomPermissionsDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes through m_NewAlternateFormsInstalledDelegate. If an earlier last removal released
    /// m_ConnectionPoint, Init runs again here and builds a fresh list.
    /// </summary>
    public void add_NewAlternateFormsInstalled(__CAppEvents_NewAlternateFormsInstalledEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_NewAlternateFormsInstalledDelegate = handler;
        // Appended at the end, so list order is subscription order and the remove methods match
        // the oldest equal handler first.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Unsubscribes the first listed sink whose m_NewAlternateFormsInstalledDelegate equals the
    /// handler. A handler that was never added leaves the list and the connection untouched.
    /// </summary>
    public void remove_NewAlternateFormsInstalled(__CAppEvents_NewAlternateFormsInstalledEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            // Example: the list [AutoTasksStatus, NewAlternateFormsInstalled(h),
            // NewAlternateFormsInstalled(h)] gives sinkCount = 3. Index 1 matches and is removed
            // and unadvised, and index 2 stays advised.
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_NewAlternateFormsInstalledDelegate != null && tmpSinkHelper.m_NewAlternateFormsInstalledDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a RequestSyncDataGroupingHelper subscription. The whole body runs under the instance
    /// lock, so when two threads add at once, both handlers end up advised and listed.
    /// </summary>
    public void add_RequestSyncDataGroupingHelper(__CAppEvents_RequestSyncDataGroupingHelperEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // If Init has just run, this is the first Advise on the new connection point.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestSyncDataGroupingHelperDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Reverses one add of the handler. It unadvises that sink by cookie and drops it from the
    /// list, and closes the connection if it was the only sink.
    /// </summary>
    public void remove_RequestSyncDataGroupingHelper(__CAppEvents_RequestSyncDataGroupingHelperEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // A delegate created again from the same method and target equals the stored one, so
            // callers do not need to keep the original delegate instance in order to unsubscribe.
            if (tmpSinkHelper.m_RequestSyncDataGroupingHelperDelegate != null && tmpSinkHelper.m_RequestSyncDataGroupingHelperDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Stores the handler in m_BeforeCheckingDbLogicalPathDelegate on a fresh helper. Each add
    /// costs one Advise call and one list entry.
    /// </summary>
    public void add_BeforeCheckingDbLogicalPath(__CAppEvents_BeforeCheckingDbLogicalPathEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_BeforeCheckingDbLogicalPathDelegate = handler;
        // After this insert, one more sink counts toward the sinkCount that decides when the
        // connection point is released.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Example: two BeforeCheckingDbLogicalPath sinks and one other sink give sinkCount = 3. Removing one
    /// of them leaves two sinks and keeps the connection.
    /// </summary>
    public void remove_BeforeCheckingDbLogicalPath(__CAppEvents_BeforeCheckingDbLogicalPathEventHandler handler )
    {
      // The search reads m_BeforeCheckingDbLogicalPathDelegate only, and it runs under the same
      // lock as every add, so the list cannot change while it is scanned.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_BeforeCheckingDbLogicalPathDelegate != null && tmpSinkHelper.m_BeforeCheckingDbLogicalPathDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Unadvise runs after RemoveAt and before the connection point may be released,
              // because once it is released there is no connection left to disconnect the sink
              // from.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes DashboardGenerationCompleted handlers. If the lookup inside Init throws, the
    /// exception leaves this method before any helper is created.
    /// </summary>
    public void add_DashboardGenerationCompleted(__CAppEvents_DashboardGenerationCompletedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // The handler is stored after the cookie, and both come after Advise, so a failed Advise
        // leaves a helper that nothing references.
        tmpSinkHelper.m_DashboardGenerationCompletedDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one DashboardGenerationCompleted subscription. The list can be non-null but empty
    /// when an Advise failed right after Init, and then the loop simply finds nothing.
    /// </summary>
    public void remove_DashboardGenerationCompleted(__CAppEvents_DashboardGenerationCompletedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_DashboardGenerationCompletedDelegate != null && tmpSinkHelper.m_DashboardGenerationCompletedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // The cookie is the value Advise returned for this helper, so Unadvise disconnects
              // this sink and no other.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a RequestDemoDatabase handler through its own sink. Example: the first add on a new
    /// provider runs Init, advises and leaves one helper listed; a second add skips Init and leaves
    /// two.
    /// </summary>
    public void add_RequestDemoDatabase(__CAppEvents_RequestDemoDatabaseEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestDemoDatabaseDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Searches only up to sinkCount, the size before any change, and stops at the first match, so
    /// a call removes at most one sink.
    /// </summary>
    public void remove_RequestDemoDatabase(__CAppEvents_RequestDemoDatabaseEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestDemoDatabaseDelegate != null && tmpSinkHelper.m_RequestDemoDatabaseDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                // The field is nulled right after the release, so no later call reaches the
                // released wrapper through it.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes an AutoTasksChanged handler. The helper keeps the handler in
    /// m_AutoTasksChangedDelegate alongside the cookie.
    /// </summary>
    public void add_AutoTasksChanged(__CAppEvents_AutoTasksChangedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // The Advise cookie is written to the helper on the next step, before the lock is
        // released.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AutoTasksChangedDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Undoes one AutoTasksChanged subscription. Removing a handler a second time after adding it
    /// once finds nothing and does nothing.
    /// </summary>
    public void remove_AutoTasksChanged(__CAppEvents_AutoTasksChangedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Helpers created by other add methods fail the null test here and are passed over.
            if (tmpSinkHelper.m_AutoTasksChangedDelegate != null && tmpSinkHelper.m_AutoTasksChangedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an AutoTasksStatus handler. Each call here produces its own advised sink, even when
    /// sinks for other events already exist.
    /// </summary>
    public void add_AutoTasksStatus(__CAppEvents_AutoTasksStatusEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AutoTasksStatusDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Looks for the handler only among sinks whose m_AutoTasksStatusDelegate is set; the null test
    /// skips helpers of all other events.
    /// </summary>
    public void remove_AutoTasksStatus(__CAppEvents_AutoTasksStatusEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AutoTasksStatusDelegate != null && tmpSinkHelper.m_AutoTasksStatusDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Runs only when the list has just become empty, after this sink's Unadvise has
                // completed.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes RequestGlobalAction handlers. The first add of any event opens the connection, so
    /// this may be the call that runs Init.
    /// </summary>
    public void add_RequestGlobalAction(__CAppEvents_RequestGlobalActionEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestGlobalActionDelegate = handler;
        // Once listed, the sink can be found by remove_RequestGlobalAction through its
        // m_RequestGlobalActionDelegate field.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Example: the list [ShowForm(a), RequestGlobalAction(h)] with h removed gives sinkCount = 2.
    /// Index 0 is skipped, index 1 matches and is unadvised, and one sink stays connected.
    /// </summary>
    public void remove_RequestGlobalAction(__CAppEvents_RequestGlobalActionEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestGlobalActionDelegate != null && tmpSinkHelper.m_RequestGlobalActionDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a WriteCommunicationDocument handler on a new helper advised on the shared connection
    /// point.
    /// </summary>
    public void add_WriteCommunicationDocument(__CAppEvents_WriteCommunicationDocumentEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // If the connection point rejects the sink, Advise throws and this handler is not
        // subscribed; earlier subscriptions are unaffected.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_WriteCommunicationDocumentDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one WriteCommunicationDocument subscription by delegate equality and unadvises it
    /// with the cookie saved at add time.
    /// </summary>
    public void remove_WriteCommunicationDocument(__CAppEvents_WriteCommunicationDocumentEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_WriteCommunicationDocumentDelegate != null && tmpSinkHelper.m_WriteCommunicationDocumentDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              // The count read before the removal decides whether the connection closes, so sinks
              // of any event keep it open.
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes ReadCommunicationDocument handlers, each through a separate advised helper.
    /// </summary>
    public void add_ReadCommunicationDocument(__CAppEvents_ReadCommunicationDocumentEventHandler handler)
    {
      lock(this)
      {
        // After a full teardown this re-runs the lookup with the same container kept by the
        // constructor.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ReadCommunicationDocumentDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first sink whose m_ReadCommunicationDocumentDelegate equals the handler, then
    /// releases the connection point if that sink was the last one listed.
    /// </summary>
    public void remove_ReadCommunicationDocument(__CAppEvents_ReadCommunicationDocumentEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ReadCommunicationDocumentDelegate != null && tmpSinkHelper.m_ReadCommunicationDocumentDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Calling Unadvise while still holding the lock means no add can advise a new sink
              // on this connection point in between.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an AllowUserMaintenance handler; the sink's cookie and delegate are set before the
    /// helper becomes visible in the list.
    /// </summary>
    public void add_AllowUserMaintenance(__CAppEvents_AllowUserMaintenanceEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AllowUserMaintenanceDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes a single AllowUserMaintenance subscription; a handler added n times needs n calls
    /// here to detach it fully.
    /// </summary>
    public void remove_AllowUserMaintenance(__CAppEvents_AllowUserMaintenanceEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Example: h added twice gives two helpers at indexes 0 and 1. The first call removes
            // index 0 and the second call finds the other helper, now at index 0.
            if (tmpSinkHelper.m_AllowUserMaintenanceDelegate != null && tmpSinkHelper.m_AllowUserMaintenanceDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes AllowAutoTasksManager handlers on the shared connection point, opening it first
    /// if needed.
    /// </summary>
    public void add_AllowAutoTasksManager(__CAppEvents_AllowAutoTasksManagerEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AllowAutoTasksManagerDelegate = handler;
        // After this call the list holds one more AllowAutoTasksManager sink, each with its own
        // cookie.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Closing the connection here depends on sinkCount &lt;= 1, which counts sinks of all events, not
    /// just this one.
    /// </summary>
    public void remove_AllowAutoTasksManager(__CAppEvents_AllowAutoTasksManagerEventHandler handler )
    {
      // The list may be null here if every sink was already removed, and then the method returns
      // at once.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AllowAutoTasksManagerDelegate != null && tmpSinkHelper.m_AllowAutoTasksManagerDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Unadvise uses the cookie stored on the helper just taken out of the list.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a DisplayCustomFieldsWizard handler. Only m_DisplayCustomFieldsWizardDelegate is set on
    /// its helper.
    /// </summary>
    public void add_DisplayCustomFieldsWizard(__CAppEvents_DisplayCustomFieldsWizardEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DisplayCustomFieldsWizardDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one DisplayCustomFieldsWizard handler and, if no sinks remain, releases and forgets
    /// the connection point.
    /// </summary>
    public void remove_DisplayCustomFieldsWizard(__CAppEvents_DisplayCustomFieldsWizardEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            // Reads the entry at index i; indexes up to sinkCount - 1 are valid because the list
            // does not change before the break.
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_DisplayCustomFieldsWizardDelegate != null && tmpSinkHelper.m_DisplayCustomFieldsWizardDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a DisplayCustomReportsWizard handler through a new sink helper and a fresh Advise
    /// cookie.
    /// </summary>
    public void add_DisplayCustomReportsWizard(__CAppEvents_DisplayCustomReportsWizardEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DisplayCustomReportsWizardDelegate = handler;
        // Insertion under the lock keeps the list consistent with the set of advised cookies.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest DisplayCustomReportsWizard sink equal to the handler; non-matching
    /// calls return with no effect.
    /// </summary>
    public void remove_DisplayCustomReportsWizard(__CAppEvents_DisplayCustomReportsWizardEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_DisplayCustomReportsWizardDelegate != null && tmpSinkHelper.m_DisplayCustomReportsWizardDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // With both fields null, the next add rebuilds the connection point and list from
                // scratch through Init.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a LogCommitAuditInfo handler. If this is the first sink, the Init call opens the
    /// connection before Advise runs.
    /// </summary>
    public void add_LogCommitAuditInfo(__CAppEvents_LogCommitAuditInfoEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_LogCommitAuditInfoDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one LogCommitAuditInfo subscription, unadvising it and, when the list is left empty,
    /// releasing the connection point.
    /// </summary>
    public void remove_LogCommitAuditInfo(__CAppEvents_LogCommitAuditInfoEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Delegate equality, not reference identity, decides the match, so an equivalent
            // delegate passed for removal still works.
            if (tmpSinkHelper.m_LogCommitAuditInfoDelegate != null && tmpSinkHelper.m_LogCommitAuditInfoDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes RequestActiveFormHwnd handlers; every call advises a separate sink, even for a
    /// handler already present.
    /// </summary>
    public void add_RequestActiveFormHwnd(__CAppEvents_RequestActiveFormHwndEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Advise is the call that can fail here; the list is touched only after it returns.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestActiveFormHwndDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Finds and unadvises the first sink holding an equal RequestActiveFormHwnd delegate.
    /// </summary>
    public void remove_RequestActiveFormHwnd(__CAppEvents_RequestActiveFormHwndEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestActiveFormHwndDelegate != null && tmpSinkHelper.m_RequestActiveFormHwndDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // The release happens inside the lock, so no concurrent add can pick up the
                // connection point while it is being released.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a ShowHelpTopic handler. Its sink is counted in the shared list like the sinks of every
    /// other event.
    /// </summary>
    public void add_ShowHelpTopic(__CAppEvents_ShowHelpTopicEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ShowHelpTopicDelegate = handler;
        // Listing the sink here is what a later remove_ShowHelpTopic call searches.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Example: with a single ShowHelpTopic sink and nothing else listed, sinkCount = 1, so the
    /// connection point is released after Unadvise.
    /// </summary>
    public void remove_ShowHelpTopic(__CAppEvents_ShowHelpTopicEventHandler handler )
    {
      // Remove calls for every event take this same lock, so ShowHelpTopic removals are ordered
      // with all other subscriptions.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ShowHelpTopicDelegate != null && tmpSinkHelper.m_ShowHelpTopicDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects the sink by the cookie recorded when it was advised.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes ShowUsersMaintenanceHelp handlers on their own advised helpers.
    /// </summary>
    public void add_ShowUsersMaintenanceHelp(__CAppEvents_ShowUsersMaintenanceHelpEventHandler handler)
    {
      lock(this)
      {
        // m_ConnectionPoint is null before the first add and after a full teardown; either way
        // Init prepares the connection and the list.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ShowUsersMaintenanceHelpDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one ShowUsersMaintenanceHelp subscription and closes the connection if it was the
    /// last sink of any kind.
    /// </summary>
    public void remove_ShowUsersMaintenanceHelp(__CAppEvents_ShowUsersMaintenanceHelpEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Sinks from other events have a null m_ShowUsersMaintenanceHelpDelegate and are never
            // matched here.
            if (tmpSinkHelper.m_ShowUsersMaintenanceHelpDelegate != null && tmpSinkHelper.m_ShowUsersMaintenanceHelpDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a CanOpenDatabase handler through a freshly advised sink.
    /// </summary>
    public void add_CanOpenDatabase(__CAppEvents_CanOpenDatabaseEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // The handler is stored only after the cookie, so a helper in the list always carries
        // both.
        tmpSinkHelper.m_CanOpenDatabaseDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first CanOpenDatabase sink equal to the handler; with no match, nothing is
    /// unadvised.
    /// </summary>
    public void remove_CanOpenDatabase(__CAppEvents_CanOpenDatabaseEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_CanOpenDatabaseDelegate != null && tmpSinkHelper.m_CanOpenDatabaseDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Reached only when this removal emptied the list.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a CanDeletePhysicalField handler. A second subscription of the same delegate adds
    /// a second, separate sink.
    /// </summary>
    public void add_CanDeletePhysicalField(__CAppEvents_CanDeletePhysicalFieldEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // The cookie from this Advise is unique to this helper's connection and is needed to undo
        // it.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_CanDeletePhysicalFieldDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one CanDeletePhysicalField subscription by delegate equality, earliest first.
    /// </summary>
    public void remove_CanDeletePhysicalField(__CAppEvents_CanDeletePhysicalFieldEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_CanDeletePhysicalFieldDelegate != null && tmpSinkHelper.m_CanDeletePhysicalFieldDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              // Example: with only this sink listed, sinkCount = 1 and the connection is released;
              // with a second sink of any event listed, sinkCount = 2 and the connection stays.
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an AddControlLicenses handler on a new sink advised on the shared connection point.
    /// </summary>
    public void add_AddControlLicenses(__CAppEvents_AddControlLicensesEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AddControlLicensesDelegate = handler;
        // From this point the sink counts toward keeping the connection alive.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the oldest AddControlLicenses sink whose delegate equals the handler.
    /// </summary>
    public void remove_AddControlLicenses(__CAppEvents_AddControlLicensesEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // The null test on m_AddControlLicensesDelegate keeps other events' helpers out of the
            // comparison.
            if (tmpSinkHelper.m_AddControlLicensesDelegate != null && tmpSinkHelper.m_AddControlLicensesDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes AllowExtensionModuleBuiltInDemo handlers, running Init first when no connection
    /// is open.
    /// </summary>
    public void add_AllowExtensionModuleBuiltInDemo(__CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // A throw from Advise leaves the list unchanged and propagates to the subscriber.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AllowExtensionModuleBuiltInDemoDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one AllowExtensionModuleBuiltInDemo subscription; calling it with an unknown handler
    /// is harmless.
    /// </summary>
    public void remove_AllowExtensionModuleBuiltInDemo(__CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AllowExtensionModuleBuiltInDemoDelegate != null && tmpSinkHelper.m_AllowExtensionModuleBuiltInDemoDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects exactly the sink just removed from the list.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an AllowExtensionModuleManager handler through its own advised helper.
    /// </summary>
    public void add_AllowExtensionModuleManager(__CAppEvents_AllowExtensionModuleManagerEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AllowExtensionModuleManagerDelegate = handler;
        // The list keeps a managed reference to the helper for as long as it stays subscribed.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first AllowExtensionModuleManager sink equal to the handler and tears down the
    /// connection if nothing is left.
    /// </summary>
    public void remove_AllowExtensionModuleManager(__CAppEvents_AllowExtensionModuleManagerEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AllowExtensionModuleManagerDelegate != null && tmpSinkHelper.m_AllowExtensionModuleManagerDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // The list is set to null, and the next add recreates it through Init.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a BeforeLanguageChanged handler on the shared connection point.
    /// </summary>
    public void add_BeforeLanguageChanged(__CAppEvents_BeforeLanguageChangedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // Only m_BeforeLanguageChangedDelegate is filled in, which is the field
        // remove_BeforeLanguageChanged checks.
        tmpSinkHelper.m_BeforeLanguageChangedDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one BeforeLanguageChanged handler, matching by delegate equality in list order.
    /// </summary>
    public void remove_BeforeLanguageChanged(__CAppEvents_BeforeLanguageChangedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_BeforeLanguageChangedDelegate != null && tmpSinkHelper.m_BeforeLanguageChangedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // The cookie saved on the helper at add time identifies this sink to the connection
              // point.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a LanguageChanging handler; each call advises one more sink.
    /// </summary>
    public void add_LanguageChanging(__CAppEvents_LanguageChangingEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // The source holds the helper from this point on, until Unadvise with the returned cookie.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_LanguageChangingDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest LanguageChanging subscription equal to the handler.
    /// </summary>
    public void remove_LanguageChanging(__CAppEvents_LanguageChangingEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_LanguageChangingDelegate != null && tmpSinkHelper.m_LanguageChangingDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              // Example: three sinks of mixed events give sinkCount = 3, so removing one here
              // leaves the connection open for the other two.
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes AfterLanguageChanged handlers through separate advised helpers.
    /// </summary>
    public void add_AfterLanguageChanged(__CAppEvents_AfterLanguageChangedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AfterLanguageChangedDelegate = handler;
        // Appending keeps subscription order, which decides which duplicate the remove method
        // finds first.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Example: with one AfterLanguageChanged sink and two sinks of other events, sinkCount = 3, so the
    /// connection stays after this removal.
    /// </summary>
    public void remove_AfterLanguageChanged(__CAppEvents_AfterLanguageChangedEventHandler handler )
    {
      // Serializes this removal with every add and remove on the instance, across all events.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Only helpers whose m_AfterLanguageChangedDelegate is set are compared with the
            // handler.
            if (tmpSinkHelper.m_AfterLanguageChangedDelegate != null && tmpSinkHelper.m_AfterLanguageChangedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a DelegateLanguageChange handler on a freshly advised sink.
    /// </summary>
    public void add_DelegateLanguageChange(__CAppEvents_DelegateLanguageChangeEventHandler handler)
    {
      lock(this)
      {
        // Ensures the connection point and list exist before Advise and the list insert use them.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DelegateLanguageChangeDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one DelegateLanguageChange subscription and releases the connection when the list
    /// empties.
    /// </summary>
    public void remove_DelegateLanguageChange(__CAppEvents_DelegateLanguageChangeEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_DelegateLanguageChangeDelegate != null && tmpSinkHelper.m_DelegateLanguageChangeDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Unadvise follows RemoveAt, so the helper is out of the list even if this call
              // throws.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a ResyncResourceManager handler; the helper records it along with the Advise
    /// cookie.
    /// </summary>
    public void add_ResyncResourceManager(__CAppEvents_ResyncResourceManagerEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ResyncResourceManagerDelegate = handler;
        // Listed sinks are what remove_ResyncResourceManager searches and what sinkCount counts.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Unsubscribes the first matching ResyncResourceManager sink; repeated subscriptions need
    /// repeated calls.
    /// </summary>
    public void remove_ResyncResourceManager(__CAppEvents_ResyncResourceManagerEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ResyncResourceManagerDelegate != null && tmpSinkHelper.m_ResyncResourceManagerDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Releases the wrapper only after the final Unadvise on it has completed.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a ValidateApplicationRegistration handler through a new advised helper.
    /// </summary>
    public void add_ValidateApplicationRegistration(__CAppEvents_ValidateApplicationRegistrationEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Advise may throw; in that case no cookie is recorded and the helper is discarded.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ValidateApplicationRegistrationDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one ValidateApplicationRegistration subscription, earliest equal delegate first.
    /// </summary>
    public void remove_ValidateApplicationRegistration(__CAppEvents_ValidateApplicationRegistrationEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Equality on delegates lets an equivalent delegate, not just the original instance,
            // remove the subscription.
            if (tmpSinkHelper.m_ValidateApplicationRegistrationDelegate != null && tmpSinkHelper.m_ValidateApplicationRegistrationDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes RunTranslator handlers on the shared connection point.
    /// </summary>
    public void add_RunTranslator(__CAppEvents_RunTranslatorEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RunTranslatorDelegate = handler;
        // Adding the helper to the list completes the subscription under the lock.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one RunTranslator handler and closes the connection if it was the only sink listed.
    /// </summary>
    public void remove_RunTranslator(__CAppEvents_RunTranslatorEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RunTranslatorDelegate != null && tmpSinkHelper.m_RunTranslatorDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Clearing the list as well keeps it and the connection point in step.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a LaunchAddFieldWizard handler; each call advises a separate sink.
    /// </summary>
    public void add_LaunchAddFieldWizard(__CAppEvents_LaunchAddFieldWizardEventHandler handler)
    {
      lock(this)
      {
        // First use, or first use after a full teardown, triggers the connection-point lookup.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_LaunchAddFieldWizardDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest LaunchAddFieldWizard sink whose delegate equals the handler.
    /// </summary>
    public void remove_LaunchAddFieldWizard(__CAppEvents_LaunchAddFieldWizardEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Other events' helpers leave this field null and are skipped.
            if (tmpSinkHelper.m_LaunchAddFieldWizardDelegate != null && tmpSinkHelper.m_LaunchAddFieldWizardDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a RequestBusinessHelper handler through its own helper and cookie.
    /// </summary>
    public void add_RequestBusinessHelper(__CAppEvents_RequestBusinessHelperEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestBusinessHelperDelegate = handler;
        // The new sink is now counted in every later sinkCount, whatever event is removed.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one RequestBusinessHelper subscription and unadvises it with its stored cookie.
    /// </summary>
    public void remove_RequestBusinessHelper(__CAppEvents_RequestBusinessHelperEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestBusinessHelperDelegate != null && tmpSinkHelper.m_RequestBusinessHelperDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              // Leaving right after one match also avoids reading the list after it has been set
              // to null.
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a SendEmailAction handler on a newly advised helper.
    /// </summary>
    public void add_SendEmailAction(__CAppEvents_SendEmailActionEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Each Advise produces its own cookie, so duplicate handlers can be disconnected one at a
        // time.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_SendEmailActionDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Unsubscribes the first SendEmailAction sink equal to the handler; no match means no change.
    /// </summary>
    public void remove_SendEmailAction(__CAppEvents_SendEmailActionEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_SendEmailActionDelegate != null && tmpSinkHelper.m_SendEmailActionDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              // The connection closes only when this removal leaves no sinks of any event.
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes DisplayNoInternetConnection handlers through separate advised sinks.
    /// </summary>
    public void add_DisplayNoInternetConnection(__CAppEvents_DisplayNoInternetConnectionEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DisplayNoInternetConnectionDelegate = handler;
        // Recorded in the shared list alongside sinks of every other event.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one DisplayNoInternetConnection subscription, oldest match first.
    /// </summary>
    public void remove_DisplayNoInternetConnection(__CAppEvents_DisplayNoInternetConnectionEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // The match uses m_DisplayNoInternetConnectionDelegate only, so
            // DisplayNoInternetConnectionPayGroup sinks are not touched here.
            if (tmpSinkHelper.m_DisplayNoInternetConnectionDelegate != null && tmpSinkHelper.m_DisplayNoInternetConnectionDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a DisplayNoInternetConnectionPayGroup handler on its own helper, kept apart from
    /// DisplayNoInternetConnection sinks.
    /// </summary>
    public void add_DisplayNoInternetConnectionPayGroup(__CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // Its own field keeps it separate from the DisplayNoInternetConnection helpers when
        // searched.
        tmpSinkHelper.m_DisplayNoInternetConnectionPayGroupDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches the earliest DisplayNoInternetConnectionPayGroup sink equal to the handler.
    /// </summary>
    public void remove_DisplayNoInternetConnectionPayGroup(__CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_DisplayNoInternetConnectionPayGroupDelegate != null && tmpSinkHelper.m_DisplayNoInternetConnectionPayGroupDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Releases the connection point only when the list has just become empty.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a DisplayInfo handler through a freshly advised helper.
    /// </summary>
    public void add_DisplayInfo(__CAppEvents_DisplayInfoEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Advise must succeed before the helper's cookie and delegate are filled in.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DisplayInfoDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Example: sinkCount = 1 means this was the only sink, so the connection point is released.
    /// </summary>
    public void remove_DisplayInfo(__CAppEvents_DisplayInfoEventHandler handler )
    {
      // Takes the same lock as every add, so a concurrent DisplayInfo add cannot slip in between
      // the count and the removal.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_DisplayInfoDelegate != null && tmpSinkHelper.m_DisplayInfoDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects only this sink; the source keeps the other advised helpers.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a ConfigurationFileLoaded handler on the shared connection point.
    /// </summary>
    public void add_ConfigurationFileLoaded(__CAppEvents_ConfigurationFileLoadedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ConfigurationFileLoadedDelegate = handler;
        // The helper is listed after its cookie and handler are set.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one ConfigurationFileLoaded subscription, matching by delegate equality.
    /// </summary>
    public void remove_ConfigurationFileLoaded(__CAppEvents_ConfigurationFileLoadedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ConfigurationFileLoadedDelegate != null && tmpSinkHelper.m_ConfigurationFileLoadedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // A null list makes the next remove call of any event return at once until an add
                // reconnects.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes BeforeLicensesLoad handlers, one advised sink per call.
    /// </summary>
    public void add_BeforeLicensesLoad(__CAppEvents_BeforeLicensesLoadEventHandler handler)
    {
      lock(this)
      {
        // Opens the connection lazily on first need.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_BeforeLicensesLoadDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches the earliest BeforeLicensesLoad sink equal to the handler and closes the connection
    /// if it was the last.
    /// </summary>
    public void remove_BeforeLicensesLoad(__CAppEvents_BeforeLicensesLoadEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Skips any helper whose m_BeforeLicensesLoadDelegate is null, meaning it serves
            // another event.
            if (tmpSinkHelper.m_BeforeLicensesLoadDelegate != null && tmpSinkHelper.m_BeforeLicensesLoadDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a LicensesLoaded handler through a new helper and Advise cookie.
    /// </summary>
    public void add_LicensesLoaded(__CAppEvents_LicensesLoadedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_LicensesLoadedDelegate = handler;
        // After this insert, the sink is visible to remove_LicensesLoaded.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one LicensesLoaded subscription; a handler never added returns without effect.
    /// </summary>
    public void remove_LicensesLoaded(__CAppEvents_LicensesLoadedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_LicensesLoadedDelegate != null && tmpSinkHelper.m_LicensesLoadedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Uses the stored cookie, because the connection point identifies sinks by cookie,
              // not by object.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a Terminate handler on the shared connection point.
    /// </summary>
    public void add_Terminate(__CAppEvents_TerminateEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // The only field set on this helper is m_TerminateDelegate.
        tmpSinkHelper.m_TerminateDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest Terminate sink equal to the handler, unadvising it by cookie.
    /// </summary>
    public void remove_Terminate(__CAppEvents_TerminateEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_TerminateDelegate != null && tmpSinkHelper.m_TerminateDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Reached only when the sink just removed was the last one listed.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a ShowForm handler through its own advised helper.
    /// </summary>
    public void add_ShowForm(__CAppEvents_ShowFormEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // One Advise per call, so two ShowForm handlers mean two sinks on the connection point.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ShowFormDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one ShowForm subscription in list order, leaving ShowFormDetail and BeforeShowForm
    /// sinks alone.
    /// </summary>
    public void remove_ShowForm(__CAppEvents_ShowFormEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Only m_ShowFormDelegate is compared, which keeps the similarly named events
            // separate.
            if (tmpSinkHelper.m_ShowFormDelegate != null && tmpSinkHelper.m_ShowFormDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes ShowFormDetail handlers, each through its own helper.
    /// </summary>
    public void add_ShowFormDetail(__CAppEvents_ShowFormDetailEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ShowFormDetailDelegate = handler;
        // Appended last, so it is matched after any earlier equal subscription.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first ShowFormDetail sink equal to the handler.
    /// </summary>
    public void remove_ShowFormDetail(__CAppEvents_ShowFormDetailEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ShowFormDetailDelegate != null && tmpSinkHelper.m_ShowFormDetailDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Nulling the list marks the provider as disconnected, together with the
                // connection point.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a PrintReport handler through a newly advised sink.
    /// </summary>
    public void add_PrintReport(__CAppEvents_PrintReportEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // If Advise fails here, the PrintReport handler stays unsubscribed and the exception
        // reaches the caller.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_PrintReportDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Example: two ShowForm sinks and this PrintReport sink give sinkCount = 3. Removing this one keeps
    /// the connection for the ShowForm sinks.
    /// </summary>
    public void remove_PrintReport(__CAppEvents_PrintReportEventHandler handler )
    {
      // Serializes the PrintReport removal with all other subscription changes on this instance.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_PrintReportDelegate != null && tmpSinkHelper.m_PrintReportDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects the removed sink using the cookie from its Advise call.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes BeforeShowReport handlers on the shared connection point.
    /// </summary>
    public void add_BeforeShowReport(__CAppEvents_BeforeShowReportEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_BeforeShowReportDelegate = handler;
        // Each listed helper corresponds to exactly one outstanding Advise.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one BeforeShowReport subscription, earliest equal delegate first.
    /// </summary>
    public void remove_BeforeShowReport(__CAppEvents_BeforeShowReportEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_BeforeShowReportDelegate != null && tmpSinkHelper.m_BeforeShowReportDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Releases the wrapper after the last sink has been unadvised.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a BeforeShowForm handler on a new advised helper.
    /// </summary>
    public void add_BeforeShowForm(__CAppEvents_BeforeShowFormEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // Stored in m_BeforeShowFormDelegate, the field that remove_BeforeShowForm compares.
        tmpSinkHelper.m_BeforeShowFormDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches the first BeforeShowForm sink equal to the handler; no match, no change.
    /// </summary>
    public void remove_BeforeShowForm(__CAppEvents_BeforeShowFormEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Helpers for ShowForm and ShowFormDetail have this field null and are skipped.
            if (tmpSinkHelper.m_BeforeShowFormDelegate != null && tmpSinkHelper.m_BeforeShowFormDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a DataObjectLoaded handler, running Init first if no connection is open.
    /// </summary>
    public void add_DataObjectLoaded(__CAppEvents_DataObjectLoadedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // The connection point records the helper and returns the cookie used to undo this Advise.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DataObjectLoadedDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one DataObjectLoaded subscription and tears down the connection if the list empties.
    /// </summary>
    public void remove_DataObjectLoaded(__CAppEvents_DataObjectLoadedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // An equivalent delegate (same target and method) is enough to match.
            if (tmpSinkHelper.m_DataObjectLoadedDelegate != null && tmpSinkHelper.m_DataObjectLoadedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a DataObjectChanged handler through its own helper and cookie.
    /// </summary>
    public void add_DataObjectChanged(__CAppEvents_DataObjectChangedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DataObjectChangedDelegate = handler;
        // The new helper joins the list that sinkCount measures in every remove method.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// If sinkCount was 1, the list is now empty, so the connection point is released and both fields are
    /// cleared.
    /// </summary>
    public void remove_DataObjectChanged(__CAppEvents_DataObjectChangedEventHandler handler )
    {
      // All removals share this lock with the add methods, so the count cannot change under this
      // call.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_DataObjectChangedDelegate != null && tmpSinkHelper.m_DataObjectChangedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects the removed DataObjectChanged sink by its own cookie.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes RefreshSectionCache handlers on the shared connection point.
    /// </summary>
    public void add_RefreshSectionCache(__CAppEvents_RefreshSectionCacheEventHandler handler)
    {
      lock(this)
      {
        // Init runs only under this lock, so two first adds cannot both create a connection point.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RefreshSectionCacheDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest RefreshSectionCache sink equal to the handler.
    /// </summary>
    public void remove_RefreshSectionCache(__CAppEvents_RefreshSectionCacheEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RefreshSectionCacheDelegate != null && tmpSinkHelper.m_RefreshSectionCacheDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Both fields are null again, as they were before the first add.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a RequestMainForm handler on a new advised helper.
    /// </summary>
    public void add_RequestMainForm(__CAppEvents_RequestMainFormEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestMainFormDelegate = handler;
        // Keeps the helper reachable for removal and counted for teardown.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one RequestMainForm subscription, earliest equal delegate first.
    /// </summary>
    public void remove_RequestMainForm(__CAppEvents_RequestMainFormEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestMainFormDelegate != null && tmpSinkHelper.m_RequestMainFormDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Unadvise comes before any release, while the connection point is still valid.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes DesignerObjectLoaded handlers, each with its own sink.
    /// </summary>
    public void add_DesignerObjectLoaded(__CAppEvents_DesignerObjectLoadedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_DesignerObjectLoadedDelegate = handler;
        // The list grows by one per successful add, whatever event it is for.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first DesignerObjectLoaded sink equal to the handler and closes the connection
    /// if it was the only sink.
    /// </summary>
    public void remove_DesignerObjectLoaded(__CAppEvents_DesignerObjectLoadedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // The null check comes before Equals because most helpers serve other events.
            if (tmpSinkHelper.m_DesignerObjectLoadedDelegate != null && tmpSinkHelper.m_DesignerObjectLoadedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a ParameterSaved handler on a freshly advised helper.
    /// </summary>
    public void add_ParameterSaved(__CAppEvents_ParameterSavedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Advise runs before the list insert, so a failed Advise leaves no unadvised entry in the
        // list.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ParameterSavedDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one ParameterSaved subscription by delegate equality.
    /// </summary>
    public void remove_ParameterSaved(__CAppEvents_ParameterSavedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ParameterSavedDelegate != null && tmpSinkHelper.m_ParameterSavedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Setting the list to null is what makes later remove calls return early until the
                // next add.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes AddWizardLicenses handlers on the shared connection point.
    /// </summary>
    public void add_AddWizardLicenses(__CAppEvents_AddWizardLicensesEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AddWizardLicensesDelegate = handler;
        // One entry per Advise, paired with its cookie.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches the earliest AddWizardLicenses sink equal to the handler.
    /// </summary>
    public void remove_AddWizardLicenses(__CAppEvents_AddWizardLicensesEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AddWizardLicensesDelegate != null && tmpSinkHelper.m_AddWizardLicensesDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Releases the connection point once this removal has emptied the list.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an AllowAutomaticBackup handler through its own advised helper.
    /// </summary>
    public void add_AllowAutomaticBackup(__CAppEvents_AllowAutomaticBackupEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // Only this event's field is filled in, which keeps the match in the remove method
        // unambiguous.
        tmpSinkHelper.m_AllowAutomaticBackupDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one AllowAutomaticBackup subscription; calling it without a prior add changes
    /// nothing.
    /// </summary>
    public void remove_AllowAutomaticBackup(__CAppEvents_AllowAutomaticBackupEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AllowAutomaticBackupDelegate != null && tmpSinkHelper.m_AllowAutomaticBackupDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects this sink only; the connection point stays open if other sinks remain.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes ConvertDatabase handlers, one advised helper per call.
    /// </summary>
    public void add_ConvertDatabase(__CAppEvents_ConvertDatabaseEventHandler handler)
    {
      lock(this)
      {
        // Makes sure a connection point exists before Advise is called on it.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ConvertDatabaseDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest ConvertDatabase sink equal to the handler.
    /// </summary>
    public void remove_ConvertDatabase(__CAppEvents_ConvertDatabaseEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ConvertDatabaseDelegate != null && tmpSinkHelper.m_ConvertDatabaseDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Clears the list together with the connection point so both stay in step.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an UnreadMessagesCountChanged handler through a new helper and cookie.
    /// </summary>
    public void add_UnreadMessagesCountChanged(__CAppEvents_UnreadMessagesCountChangedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_UnreadMessagesCountChangedDelegate = handler;
        // Once listed, the sink keeps the connection open until it is removed.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Example: sinkCount = 2 keeps the connection, and sinkCount = 1 releases it after this Unadvise.
    /// </summary>
    public void remove_UnreadMessagesCountChanged(__CAppEvents_UnreadMessagesCountChangedEventHandler handler )
    {
      // Every add and remove takes this lock, so the list and the connection point are changed by
      // one call at a time.
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_UnreadMessagesCountChangedDelegate != null && tmpSinkHelper.m_UnreadMessagesCountChangedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects the sink using the cookie its add call stored.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes a RequestCustomPermissions handler on the shared connection point.
    /// </summary>
    public void add_RequestCustomPermissions(__CAppEvents_RequestCustomPermissionsEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // Stored in m_RequestCustomPermissionsDelegate, separate from the other permission-related
        // fields.
        tmpSinkHelper.m_RequestCustomPermissionsDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest RequestCustomPermissions sink equal to the handler.
    /// </summary>
    public void remove_RequestCustomPermissions(__CAppEvents_RequestCustomPermissionsEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Helpers for RequestCustomPermissionCategory, RequestCustomDefaultPerm and
            // RequestSystemCustomPermissions have this field null and never match here.
            if (tmpSinkHelper.m_RequestCustomPermissionsDelegate != null && tmpSinkHelper.m_RequestCustomPermissionsDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a RequestCustomPermissionCategory handler on its own advised helper.
    /// </summary>
    public void add_RequestCustomPermissionCategory(__CAppEvents_RequestCustomPermissionCategoryEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Each Advise yields a separate cookie, even for a repeated handler.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestCustomPermissionCategoryDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one RequestCustomPermissionCategory subscription, earliest match first.
    /// </summary>
    public void remove_RequestCustomPermissionCategory(__CAppEvents_RequestCustomPermissionCategoryEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestCustomPermissionCategoryDelegate != null && tmpSinkHelper.m_RequestCustomPermissionCategoryDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Runs only when no sinks of any event remain after this removal.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes RequestCustomDefaultPerm handlers, running Init when no connection is open.
    /// </summary>
    public void add_RequestCustomDefaultPerm(__CAppEvents_RequestCustomDefaultPermEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestCustomDefaultPermDelegate = handler;
        // The helper is listed after its cookie and handler are recorded.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first RequestCustomDefaultPerm sink equal to the handler.
    /// </summary>
    public void remove_RequestCustomDefaultPerm(__CAppEvents_RequestCustomDefaultPermEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestCustomDefaultPermDelegate != null && tmpSinkHelper.m_RequestCustomDefaultPermDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Unadvise runs while the lock is still held, before any teardown.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a RequestSystemCustomPermissions handler through a freshly advised sink.
    /// </summary>
    public void add_RequestSystemCustomPermissions(__CAppEvents_RequestSystemCustomPermissionsEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // If Advise throws, the exception propagates and the list is not changed.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestSystemCustomPermissionsDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one RequestSystemCustomPermissions subscription, oldest equal delegate first.
    /// </summary>
    public void remove_RequestSystemCustomPermissions(__CAppEvents_RequestSystemCustomPermissionsEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestSystemCustomPermissionsDelegate != null && tmpSinkHelper.m_RequestSystemCustomPermissionsDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Leaves the provider disconnected; the next add of any event reconnects it.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes AllowExtensionModule handlers, kept apart from the BuiltInDemo and Manager
    /// variants by their own field.
    /// </summary>
    public void add_AllowExtensionModule(__CAppEvents_AllowExtensionModuleEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        // Only m_AllowExtensionModuleDelegate is set, so remove_AllowExtensionModuleManager and
        // remove_AllowExtensionModuleBuiltInDemo never match this helper.
        tmpSinkHelper.m_AllowExtensionModuleDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches the earliest AllowExtensionModule sink equal to the handler.
    /// </summary>
    public void remove_AllowExtensionModule(__CAppEvents_AllowExtensionModuleEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AllowExtensionModuleDelegate != null && tmpSinkHelper.m_AllowExtensionModuleDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Releases the wrapper once this was the last listed sink.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a ShowParamEditorHelpTopic handler on a new advised helper.
    /// </summary>
    public void add_ShowParamEditorHelpTopic(__CAppEvents_ShowParamEditorHelpTopicEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ShowParamEditorHelpTopicDelegate = handler;
        // The entry lets the remove method find this sink and unadvise it by cookie.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one ShowParamEditorHelpTopic subscription; ShowHelpTopic sinks are unaffected.
    /// </summary>
    public void remove_ShowParamEditorHelpTopic(__CAppEvents_ShowParamEditorHelpTopicEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Compares only m_ShowParamEditorHelpTopicDelegate, not the ShowHelpTopic field.
            if (tmpSinkHelper.m_ShowParamEditorHelpTopicDelegate != null && tmpSinkHelper.m_ShowParamEditorHelpTopicDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes RequestHelpFileName handlers, each with its own sink and cookie.
    /// </summary>
    public void add_RequestHelpFileName(__CAppEvents_RequestHelpFileNameEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_RequestHelpFileNameDelegate = handler;
        // The list now has one more sink that must be unadvised before the connection can close.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the earliest RequestHelpFileName sink equal to the handler.
    /// </summary>
    public void remove_RequestHelpFileName(__CAppEvents_RequestHelpFileNameEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_RequestHelpFileNameDelegate != null && tmpSinkHelper.m_RequestHelpFileNameDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // The connection point is released only after the list has emptied.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an AllowFormsOpenModeParameters handler through its own advised helper.
    /// </summary>
    public void add_AllowFormsOpenModeParameters(__CAppEvents_AllowFormsOpenModeParametersEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        // Advise is made on the connection point that Init found for the IID.
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AllowFormsOpenModeParametersDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches one AllowFormsOpenModeParameters subscription, earliest equal delegate first.
    /// </summary>
    public void remove_AllowFormsOpenModeParameters(__CAppEvents_AllowFormsOpenModeParametersEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AllowFormsOpenModeParametersDelegate != null && tmpSinkHelper.m_AllowFormsOpenModeParametersDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects the matched sink by the cookie recorded at add time.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes AllowSQLServerConnections handlers on the shared connection point.
    /// </summary>
    public void add_AllowSQLServerConnections(__CAppEvents_AllowSQLServerConnectionsEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_AllowSQLServerConnectionsDelegate = handler;
        // Each successful add leaves exactly one new entry in the list.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes the first AllowSQLServerConnections sink equal to the handler.
    /// </summary>
    public void remove_AllowSQLServerConnections(__CAppEvents_AllowSQLServerConnectionsEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_AllowSQLServerConnectionsDelegate != null && tmpSinkHelper.m_AllowSQLServerConnectionsDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                // Both fields end up null, which is the state the add methods test for.
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds an IsSettingValueAvailable handler on a freshly advised helper.
    /// </summary>
    public void add_IsSettingValueAvailable(__CAppEvents_IsSettingValueAvailableEventHandler handler)
    {
      lock(this)
      {
        // Opens the connection if this is the first sink, or the first since a full teardown.
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_IsSettingValueAvailableDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one IsSettingValueAvailable subscription and closes the connection if none remain.
    /// </summary>
    public void remove_IsSettingValueAvailable(__CAppEvents_IsSettingValueAvailableEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            // An equal delegate, not necessarily the same instance, identifies the subscription.
            if (tmpSinkHelper.m_IsSettingValueAvailableDelegate != null && tmpSinkHelper.m_IsSettingValueAvailableDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Subscribes BeforeModulesLoad handlers, one advised sink per call.
    /// </summary>
    public void add_BeforeModulesLoad(__CAppEvents_BeforeModulesLoadEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_BeforeModulesLoadDelegate = handler;
        // Listing the sink makes it count toward keeping the connection point alive.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Detaches the earliest BeforeModulesLoad sink equal to the handler.
    /// </summary>
    public void remove_BeforeModulesLoad(__CAppEvents_BeforeModulesLoadEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_BeforeModulesLoadDelegate != null && tmpSinkHelper.m_BeforeModulesLoadDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                // Releases the connection point only when this removal emptied the list.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Adds a ModulesLoaded handler through its own advised helper.
    /// </summary>
    public void add_ModulesLoaded(__CAppEvents_ModulesLoadedEventHandler handler)
    {
      lock(this)
      {
        if (m_ConnectionPoint == null )
          Init();

        __CAppEvents_SinkHelper tmpSinkHelper = new __CAppEvents_SinkHelper();
        
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_ModulesLoadedDelegate = handler;
        // Appended after all earlier sinks, so equal ModulesLoaded handlers are removed in
        // subscription order.
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }

    /// <summary>
    /// Removes one ModulesLoaded subscription by delegate equality, oldest first.
    /// </summary>
    public void remove_ModulesLoaded(__CAppEvents_ModulesLoadedEventHandler handler )
    {
      lock(this)
      {
        if (m_aEventSinkHelpers != null )
        {
          int sinkCount = m_aEventSinkHelpers.Count ;
          
          for(int i  = 0 ; i < sinkCount ; i++)
          {
            __CAppEvents_SinkHelper tmpSinkHelper = (__CAppEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tmpSinkHelper.m_ModulesLoadedDelegate != null && tmpSinkHelper.m_ModulesLoadedDelegate.Equals(handler) )
            {
              m_aEventSinkHelpers.RemoveAt(i);
              // Disconnects this sink; other listed sinks keep their connections.
              m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
              
              if (sinkCount <= 1)
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null ;
              }
              
              break;
            }
          }
        }
      }
    }

    /// <summary>
    /// Only stores the container. No connection point is looked up and nothing is advised until the
    /// first add call.
    /// </summary>
    public __CAppEvents_EventProvider(object container)
    {
      // For a COM object this cast queries for IConnectionPointContainer and throws
      // InvalidCastException if the object does not support it.
      m_ConnectionPointContainer = (IConnectionPointContainer)container;
    }

    /// <summary>
    /// Hands both connection fields to EventProviderSinks.Release by reference, so any value it
    /// assigns replaces them on this instance.
    /// </summary>
    public void Dispose()
    {
      // Because the fields are passed by ref, a null m_ConnectionPoint left after this call makes
      // the next add run Init again.
      global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
      // Asks the runtime not to run a finalizer for this instance, since Dispose has already run.
      GC.SuppressFinalize(this);
    }
        /// <summary>
        /// These explicit interface events can be reached only through a __CAppEvents_Event
        /// reference. Each accessor forwards to the matching public add_ or remove_ method, so both
        /// routes share the same lock and sink list.
        /// </summary>
        event __CAppEvents_DisplayInfoEventHandler __CAppEvents_Event.DisplayInfo { add { add_DisplayInfo(value); } remove { remove_DisplayInfo(value); } }
        /// <summary>
        /// Subscribing through the interface and calling add_ConfigurationFileLoaded directly
        /// produce the same advised sink.
        /// </summary>
        event __CAppEvents_ConfigurationFileLoadedEventHandler __CAppEvents_Event.ConfigurationFileLoaded { add { add_ConfigurationFileLoaded(value); } remove { remove_ConfigurationFileLoaded(value); } }
        event __CAppEvents_BeforeLicensesLoadEventHandler __CAppEvents_Event.BeforeLicensesLoad { add { add_BeforeLicensesLoad(value); } remove { remove_BeforeLicensesLoad(value); } }
        event __CAppEvents_LicensesLoadedEventHandler __CAppEvents_Event.LicensesLoaded { add { add_LicensesLoaded(value); } remove { remove_LicensesLoaded(value); } }
        /// <summary>
        /// Unsubscribing here calls remove_Terminate, so it detaches one matching sink per call.
        /// </summary>
        event __CAppEvents_TerminateEventHandler __CAppEvents_Event.Terminate { add { add_Terminate(value); } remove { remove_Terminate(value); } }
        /// <summary>
        /// ShowForm, ShowFormDetail and BeforeShowForm each forward to their own methods and
        /// delegate fields.
        /// </summary>
        event __CAppEvents_ShowFormEventHandler __CAppEvents_Event.ShowForm { add { add_ShowForm(value); } remove { remove_ShowForm(value); } }
        event __CAppEvents_ShowFormDetailEventHandler __CAppEvents_Event.ShowFormDetail { add { add_ShowFormDetail(value); } remove { remove_ShowFormDetail(value); } }
        event __CAppEvents_PrintReportEventHandler __CAppEvents_Event.PrintReport { add { add_PrintReport(value); } remove { remove_PrintReport(value); } }
        event __CAppEvents_BeforeShowReportEventHandler __CAppEvents_Event.BeforeShowReport { add { add_BeforeShowReport(value); } remove { remove_BeforeShowReport(value); } }
        event __CAppEvents_BeforeShowFormEventHandler __CAppEvents_Event.BeforeShowForm { add { add_BeforeShowForm(value); } remove { remove_BeforeShowForm(value); } }
        event __CAppEvents_DataObjectLoadedEventHandler __CAppEvents_Event.DataObjectLoaded { add { add_DataObjectLoaded(value); } remove { remove_DataObjectLoaded(value); } }
        /// <summary>
        /// A handler added through this event can be removed by calling remove_DataObjectChanged
        /// directly, and the reverse also works, because the accessor only forwards.
        /// </summary>
        event __CAppEvents_DataObjectChangedEventHandler __CAppEvents_Event.DataObjectChanged { add { add_DataObjectChanged(value); } remove { remove_DataObjectChanged(value); } }
        event __CAppEvents_RefreshSectionCacheEventHandler __CAppEvents_Event.RefreshSectionCache { add { add_RefreshSectionCache(value); } remove { remove_RefreshSectionCache(value); } }
        event __CAppEvents_RequestMainFormEventHandler __CAppEvents_Event.RequestMainForm { add { add_RequestMainForm(value); } remove { remove_RequestMainForm(value); } }
        event __CAppEvents_DesignerObjectLoadedEventHandler __CAppEvents_Event.DesignerObjectLoaded { add { add_DesignerObjectLoaded(value); } remove { remove_DesignerObjectLoaded(value); } }
        event __CAppEvents_ParameterSavedEventHandler __CAppEvents_Event.ParameterSaved { add { add_ParameterSaved(value); } remove { remove_ParameterSaved(value); } }
        event __CAppEvents_AddWizardLicensesEventHandler __CAppEvents_Event.AddWizardLicenses { add { add_AddWizardLicenses(value); } remove { remove_AddWizardLicenses(value); } }
        event __CAppEvents_AllowAutomaticBackupEventHandler __CAppEvents_Event.AllowAutomaticBackup { add { add_AllowAutomaticBackup(value); } remove { remove_AllowAutomaticBackup(value); } }
        event __CAppEvents_ConvertDatabaseEventHandler __CAppEvents_Event.ConvertDatabase { add { add_ConvertDatabase(value); } remove { remove_ConvertDatabase(value); } }
        /// <summary>
        /// Each subscription through this event adds one sink to the shared list.
        /// </summary>
        event __CAppEvents_UnreadMessagesCountChangedEventHandler __CAppEvents_Event.UnreadMessagesCountChanged { add { add_UnreadMessagesCountChanged(value); } remove { remove_UnreadMessagesCountChanged(value); } }
        event __CAppEvents_RequestCustomPermissionsEventHandler __CAppEvents_Event.RequestCustomPermissions { add { add_RequestCustomPermissions(value); } remove { remove_RequestCustomPermissions(value); } }
        event __CAppEvents_RequestCustomPermissionCategoryEventHandler __CAppEvents_Event.RequestCustomPermissionCategory { add { add_RequestCustomPermissionCategory(value); } remove { remove_RequestCustomPermissionCategory(value); } }
        event __CAppEvents_RequestCustomDefaultPermEventHandler __CAppEvents_Event.RequestCustomDefaultPerm { add { add_RequestCustomDefaultPerm(value); } remove { remove_RequestCustomDefaultPerm(value); } }
        event __CAppEvents_RequestSystemCustomPermissionsEventHandler __CAppEvents_Event.RequestSystemCustomPermissions { add { add_RequestSystemCustomPermissions(value); } remove { remove_RequestSystemCustomPermissions(value); } }
        /// <summary>
        /// Forwards to the AllowExtensionModule methods, separate from the Manager and BuiltInDemo
        /// events declared further down.
        /// </summary>
        event __CAppEvents_AllowExtensionModuleEventHandler __CAppEvents_Event.AllowExtensionModule { add { add_AllowExtensionModule(value); } remove { remove_AllowExtensionModule(value); } }
        event __CAppEvents_ShowParamEditorHelpTopicEventHandler __CAppEvents_Event.ShowParamEditorHelpTopic { add { add_ShowParamEditorHelpTopic(value); } remove { remove_ShowParamEditorHelpTopic(value); } }
        event __CAppEvents_RequestHelpFileNameEventHandler __CAppEvents_Event.RequestHelpFileName { add { add_RequestHelpFileName(value); } remove { remove_RequestHelpFileName(value); } }
        event __CAppEvents_AllowFormsOpenModeParametersEventHandler __CAppEvents_Event.AllowFormsOpenModeParameters { add { add_AllowFormsOpenModeParameters(value); } remove { remove_AllowFormsOpenModeParameters(value); } }
        event __CAppEvents_AllowSQLServerConnectionsEventHandler __CAppEvents_Event.AllowSQLServerConnections { add { add_AllowSQLServerConnections(value); } remove { remove_AllowSQLServerConnections(value); } }
        event __CAppEvents_IsSettingValueAvailableEventHandler __CAppEvents_Event.IsSettingValueAvailable { add { add_IsSettingValueAvailable(value); } remove { remove_IsSettingValueAvailable(value); } }
        event __CAppEvents_BeforeModulesLoadEventHandler __CAppEvents_Event.BeforeModulesLoad { add { add_BeforeModulesLoad(value); } remove { remove_BeforeModulesLoad(value); } }
        event __CAppEvents_ModulesLoadedEventHandler __CAppEvents_Event.ModulesLoaded { add { add_ModulesLoaded(value); } remove { remove_ModulesLoaded(value); } }
        /// <summary>
        /// The events from here on are declared in a different order from the methods, but each
        /// still forwards to its own add and remove pair.
        /// </summary>
        event __CAppEvents_DashboardGenerationCompletedEventHandler __CAppEvents_Event.DashboardGenerationCompleted { add { add_DashboardGenerationCompleted(value); } remove { remove_DashboardGenerationCompleted(value); } }
        event __CAppEvents_RequestDemoDatabaseEventHandler __CAppEvents_Event.RequestDemoDatabase { add { add_RequestDemoDatabase(value); } remove { remove_RequestDemoDatabase(value); } }
        event __CAppEvents_AutoTasksChangedEventHandler __CAppEvents_Event.AutoTasksChanged { add { add_AutoTasksChanged(value); } remove { remove_AutoTasksChanged(value); } }
        event __CAppEvents_AutoTasksStatusEventHandler __CAppEvents_Event.AutoTasksStatus { add { add_AutoTasksStatus(value); } remove { remove_AutoTasksStatus(value); } }
        event __CAppEvents_RequestGlobalActionEventHandler __CAppEvents_Event.RequestGlobalAction { add { add_RequestGlobalAction(value); } remove { remove_RequestGlobalAction(value); } }
        event __CAppEvents_WriteCommunicationDocumentEventHandler __CAppEvents_Event.WriteCommunicationDocument { add { add_WriteCommunicationDocument(value); } remove { remove_WriteCommunicationDocument(value); } }
        event __CAppEvents_ReadCommunicationDocumentEventHandler __CAppEvents_Event.ReadCommunicationDocument { add { add_ReadCommunicationDocument(value); } remove { remove_ReadCommunicationDocument(value); } }
        event __CAppEvents_AllowUserMaintenanceEventHandler __CAppEvents_Event.AllowUserMaintenance { add { add_AllowUserMaintenance(value); } remove { remove_AllowUserMaintenance(value); } }
        /// <summary>
        /// Removing the last handler through this event releases the connection only if no other
        /// event has sinks.
        /// </summary>
        event __CAppEvents_AllowAutoTasksManagerEventHandler __CAppEvents_Event.AllowAutoTasksManager { add { add_AllowAutoTasksManager(value); } remove { remove_AllowAutoTasksManager(value); } }
        event __CAppEvents_DisplayCustomFieldsWizardEventHandler __CAppEvents_Event.DisplayCustomFieldsWizard { add { add_DisplayCustomFieldsWizard(value); } remove { remove_DisplayCustomFieldsWizard(value); } }
        event __CAppEvents_DisplayCustomReportsWizardEventHandler __CAppEvents_Event.DisplayCustomReportsWizard { add { add_DisplayCustomReportsWizard(value); } remove { remove_DisplayCustomReportsWizard(value); } }
        event __CAppEvents_LogCommitAuditInfoEventHandler __CAppEvents_Event.LogCommitAuditInfo { add { add_LogCommitAuditInfo(value); } remove { remove_LogCommitAuditInfo(value); } }
        event __CAppEvents_RequestActiveFormHwndEventHandler __CAppEvents_Event.RequestActiveFormHwnd { add { add_RequestActiveFormHwnd(value); } remove { remove_RequestActiveFormHwnd(value); } }
        /// <summary>
        /// ShowHelpTopic forwards separately from ShowParamEditorHelpTopic, so their sinks never
        /// match each other.
        /// </summary>
        event __CAppEvents_ShowHelpTopicEventHandler __CAppEvents_Event.ShowHelpTopic { add { add_ShowHelpTopic(value); } remove { remove_ShowHelpTopic(value); } }
        event __CAppEvents_ShowUsersMaintenanceHelpEventHandler __CAppEvents_Event.ShowUsersMaintenanceHelp { add { add_ShowUsersMaintenanceHelp(value); } remove { remove_ShowUsersMaintenanceHelp(value); } }
        event __CAppEvents_CanOpenDatabaseEventHandler __CAppEvents_Event.CanOpenDatabase { add { add_CanOpenDatabase(value); } remove { remove_CanOpenDatabase(value); } }
        event __CAppEvents_CanDeletePhysicalFieldEventHandler __CAppEvents_Event.CanDeletePhysicalField { add { add_CanDeletePhysicalField(value); } remove { remove_CanDeletePhysicalField(value); } }
        event __CAppEvents_AddControlLicensesEventHandler __CAppEvents_Event.AddControlLicenses { add { add_AddControlLicenses(value); } remove { remove_AddControlLicenses(value); } }
        event __CAppEvents_AllowExtensionModuleBuiltInDemoEventHandler __CAppEvents_Event.AllowExtensionModuleBuiltInDemo { add { add_AllowExtensionModuleBuiltInDemo(value); } remove { remove_AllowExtensionModuleBuiltInDemo(value); } }
        event __CAppEvents_AllowExtensionModuleManagerEventHandler __CAppEvents_Event.AllowExtensionModuleManager { add { add_AllowExtensionModuleManager(value); } remove { remove_AllowExtensionModuleManager(value); } }
        event __CAppEvents_BeforeLanguageChangedEventHandler __CAppEvents_Event.BeforeLanguageChanged { add { add_BeforeLanguageChanged(value); } remove { remove_BeforeLanguageChanged(value); } }
        event __CAppEvents_LanguageChangingEventHandler __CAppEvents_Event.LanguageChanging { add { add_LanguageChanging(value); } remove { remove_LanguageChanging(value); } }
        /// <summary>
        /// A handler subscribed to this event and to the other language events gets one sink per
        /// event.
        /// </summary>
        event __CAppEvents_AfterLanguageChangedEventHandler __CAppEvents_Event.AfterLanguageChanged { add { add_AfterLanguageChanged(value); } remove { remove_AfterLanguageChanged(value); } }
        event __CAppEvents_DelegateLanguageChangeEventHandler __CAppEvents_Event.DelegateLanguageChange { add { add_DelegateLanguageChange(value); } remove { remove_DelegateLanguageChange(value); } }
        event __CAppEvents_ResyncResourceManagerEventHandler __CAppEvents_Event.ResyncResourceManager { add { add_ResyncResourceManager(value); } remove { remove_ResyncResourceManager(value); } }
        event __CAppEvents_ValidateApplicationRegistrationEventHandler __CAppEvents_Event.ValidateApplicationRegistration { add { add_ValidateApplicationRegistration(value); } remove { remove_ValidateApplicationRegistration(value); } }
        event __CAppEvents_RunTranslatorEventHandler __CAppEvents_Event.RunTranslator { add { add_RunTranslator(value); } remove { remove_RunTranslator(value); } }
        event __CAppEvents_LaunchAddFieldWizardEventHandler __CAppEvents_Event.LaunchAddFieldWizard { add { add_LaunchAddFieldWizard(value); } remove { remove_LaunchAddFieldWizard(value); } }
        event __CAppEvents_RequestBusinessHelperEventHandler __CAppEvents_Event.RequestBusinessHelper { add { add_RequestBusinessHelper(value); } remove { remove_RequestBusinessHelper(value); } }
        event __CAppEvents_SendEmailActionEventHandler __CAppEvents_Event.SendEmailAction { add { add_SendEmailAction(value); } remove { remove_SendEmailAction(value); } }
        /// <summary>
        /// DisplayNoInternetConnection and DisplayNoInternetConnectionPayGroup forward to distinct
        /// methods and fields.
        /// </summary>
        event __CAppEvents_DisplayNoInternetConnectionEventHandler __CAppEvents_Event.DisplayNoInternetConnection { add { add_DisplayNoInternetConnection(value); } remove { remove_DisplayNoInternetConnection(value); } }
        event __CAppEvents_DisplayNoInternetConnectionPayGroupEventHandler __CAppEvents_Event.DisplayNoInternetConnectionPayGroup { add { add_DisplayNoInternetConnectionPayGroup(value); } remove { remove_DisplayNoInternetConnectionPayGroup(value); } }
        /// <summary>
        /// Forwards to add_GetExpirationDateFromGuid, which is the same path as the first method
        /// pair above.
        /// </summary>
        event __CAppEvents_GetExpirationDateFromGuidEventHandler __CAppEvents_Event.GetExpirationDateFromGuid { add { add_GetExpirationDateFromGuid(value); } remove { remove_GetExpirationDateFromGuid(value); } }
        event __CAppEvents_RequestDesignerObjectHandlerEventHandler __CAppEvents_Event.RequestDesignerObjectHandler { add { add_RequestDesignerObjectHandler(value); } remove { remove_RequestDesignerObjectHandler(value); } }
        event __CAppEvents_RequestDesignerObjectCustomPermissionsEventHandler __CAppEvents_Event.RequestDesignerObjectCustomPermissions { add { add_RequestDesignerObjectCustomPermissions(value); } remove { remove_RequestDesignerObjectCustomPermissions(value); } }
        event __CAppEvents_NewAlternateFormsInstalledEventHandler __CAppEvents_Event.NewAlternateFormsInstalled { add { add_NewAlternateFormsInstalled(value); } remove { remove_NewAlternateFormsInstalled(value); } }
        event __CAppEvents_RequestSyncDataGroupingHelperEventHandler __CAppEvents_Event.RequestSyncDataGroupingHelper { add { add_RequestSyncDataGroupingHelper(value); } remove { remove_RequestSyncDataGroupingHelper(value); } }
        /// <summary>
        /// The last forwarded event, BeforeCheckingDbLogicalPath, uses the same lazy Init and
        /// shared teardown as all the others.
        /// </summary>
        event __CAppEvents_BeforeCheckingDbLogicalPathEventHandler __CAppEvents_Event.BeforeCheckingDbLogicalPath { add { add_BeforeCheckingDbLogicalPath(value); } remove { remove_BeforeCheckingDbLogicalPath(value); } }
  }
}
