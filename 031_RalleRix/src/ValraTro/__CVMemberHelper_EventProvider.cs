/*
 * Connects .NET handlers to a COM connection point so that they receive its
 * RetrieveLcidForDescriptionXml event. The connection point is looked up lazily on the first add.
 * Each add registers its own sink helper, and each remove unregisters one matching sink. Both
 * accessors lock on the instance around the shared connection point and sink list.
 */
namespace ValraTro
{
  internal sealed class __CVMemberHelper_EventProvider : ValraTro.__CVMemberHelper_Event, System.IDisposable
  {
    private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
    private System.Collections.ArrayList m_aEventSinkHelpers;
    private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

    private void Init()
    {
      System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
      // The identifier of the event interface to find on the container, built from raw bytes.
      System.Guid IID_IDynaXMLParseErrorEvents_GUID = new System.Guid(new byte[16]
      {
        104,
        125,
        154,
        91,
        88,
        176,
        156,
        70,
        173,
        51,
        231,
        86,
        248,
        234,
        3,
        38
      });
      this.m_ConnectionPointContainer.FindConnectionPoint(ref IID_IDynaXMLParseErrorEvents_GUID, out connectionPoint);
      this.m_ConnectionPoint = connectionPoint;
      // A fresh sink list here lets a provider whose last handler was removed be reused by a later
      // add.
      this.m_aEventSinkHelpers = new System.Collections.ArrayList();
    }

    public void add_RetrieveLcidForDescriptionXml(__CVMemberHelper_RetrieveLcidForDescriptionXmlEventHandler handler)
    {
      lock (this)
      {
        if (this.m_ConnectionPoint == null)
          this.Init();
        __CVMemberHelper_SinkHelper memberHelperSinkHelper = new __CVMemberHelper_SinkHelper();
        int Cookie;
        // Advise returns a cookie that identifies this sink, and Unadvise needs it later, so it is
        // kept on the helper.
        this.m_ConnectionPoint.Advise(memberHelperSinkHelper, out Cookie);
        memberHelperSinkHelper.m_dwCookie = Cookie;
        memberHelperSinkHelper.m_RetrieveLcidForDescriptionXmlDelegate = handler;
        this.m_aEventSinkHelpers.Add(memberHelperSinkHelper);
      }
    }

    public void remove_RetrieveLcidForDescriptionXml(__CVMemberHelper_RetrieveLcidForDescriptionXmlEventHandler handler)
    {
      lock (this)
      {
        if (this.m_aEventSinkHelpers == null)
          return;
        int count = this.m_aEventSinkHelpers.Count;
        // Only the first matching sink is removed, so a handler added twice needs two removes.
        for (int index = 0; index < count; ++index)
        {
          __CVMemberHelper_SinkHelper aEventSinkHelper = (__CVMemberHelper_SinkHelper) this.m_aEventSinkHelpers[index];
          if (aEventSinkHelper.m_RetrieveLcidForDescriptionXmlDelegate != null && aEventSinkHelper.m_RetrieveLcidForDescriptionXmlDelegate.Equals(handler))
          {
            this.m_aEventSinkHelpers.RemoveAt(index);
            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
            // count was read before RemoveAt, so 1 means the list is now empty. The connection
            // point is then released and both fields are nulled, and the next add runs Init again.
            if (count <= 1)
            {
              System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
              this.m_ConnectionPoint = null;
              this.m_aEventSinkHelpers = null;
              break;
            }
            break;
          }
        }
      }
    }

    public __CVMemberHelper_EventProvider(object container)
    {
      // The cast throws if the object does not implement IConnectionPointContainer.
      this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) container;
    }

    public void Dispose()
    {
      // Fields are passed by ref so that Release can change them in place.
      global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
      System.GC.SuppressFinalize(this);
    }
        event __CVMemberHelper_RetrieveLcidForDescriptionXmlEventHandler __CVMemberHelper_Event.RetrieveLcidForDescriptionXml { add { add_RetrieveLcidForDescriptionXml(value); } remove { remove_RetrieveLcidForDescriptionXml(value); } }
  }
}
