/*
 * Keeps the constructor's object as a connection-point container. When Init runs, it fetches from
 * that container the connection point for the interface named by the fixed GUID and starts an
 * empty sink list.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Interop.Outlook
{

    internal sealed class _DDocSiteControlEvents_EventProvider : _DDocSiteControlEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// If FindConnectionPoint throws, neither field is assigned.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid guid = new Guid(0x50bb9b50, 0x811d, 0x11ce, 0xb5, 0x65, 0, 0xaa, 0, 0x60, 0x8f, 170);
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public _DDocSiteControlEvents_EventProvider(object container)
        {
            // Throws InvalidCastException for an object that is not a connection-point container.
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        /// <summary>
        /// Invokes Finalize through reflection, then suppresses later finalization.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
