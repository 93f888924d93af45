// Outlook stand-in: the connection points through which an object of the stand-in raises its
// events, as a COM object does. A caller's handler goes to the event provider of 018 made for the
// object (as Outlook's interop assembly makes it), which advises its sink here; raising calls the
// method on every sink advised.
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.InteropServices.ComTypes;

namespace Tordezo.Stubs.Outlook
{
    public sealed class EventSource : IConnectionPointContainer
    {
        private readonly string m_ProviderType;
        private readonly Dictionary<Guid, Point> m_Points = new Dictionary<Guid, Point>();
        private object m_Provider;

        // providerType: the full name of 018's event provider for the object's events.
        public EventSource(string providerType)
        {
            m_ProviderType = providerType;
        }

        public T Provider<T>()
        {
            if (m_Provider == null)
            {
                Type type = Type.GetType(m_ProviderType + ", MicrosoftOffice", true);
                m_Provider = Activator.CreateInstance(type, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { this }, null);
            }
            return (T)m_Provider;
        }

        // Runs a handler change; the provider's remove releases its connection point with
        // Marshal.ReleaseComObject once the last handler goes, which a managed object refuses.
        public static void Remove(Action remove)
        {
            try { remove(); }
            catch (ArgumentException) { }
        }

        public void Raise<TSink>(Action<TSink> call)
        {
            var sinks = new List<object>();
            foreach (Point point in m_Points.Values) sinks.AddRange(point.Sinks.Values);
            foreach (object sink in sinks)
            {
                if (sink is TSink) call((TSink)sink);
            }
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            Point point;
            if (!m_Points.TryGetValue(riid, out point))
            {
                point = new Point(this, riid);
                m_Points.Add(riid, point);
            }
            ppCP = point;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotSupportedException();
        }

        private sealed class Point : IConnectionPoint
        {
            private readonly EventSource m_Container;
            private readonly Guid m_Iid;
            private int m_NextCookie;
            public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();

            public Point(EventSource container, Guid iid)
            {
                m_Container = container;
                m_Iid = iid;
            }

            public void Advise(object pUnkSink, out int pdwCookie)
            {
                pdwCookie = ++m_NextCookie;
                Sinks.Add(pdwCookie, pUnkSink);
            }

            public void Unadvise(int dwCookie)
            {
                Sinks.Remove(dwCookie);
            }

            public void GetConnectionInterface(out Guid pIID)
            {
                pIID = m_Iid;
            }

            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
            {
                ppCPC = m_Container;
            }

            public void EnumConnections(out IEnumConnections ppEnum)
            {
                throw new NotSupportedException();
            }
        }
    }
}
