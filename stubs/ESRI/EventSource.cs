// Stand-in for the host's COM event source: a managed connection-point container. It keeps the
// sinks advised on each event interface by cookie and lets a caller fire one of that interface's
// methods on every advised sink, as the host does when the event happens. Events<T> does what the
// runtime does when a caller takes an event interface from a COM object: makes its provider.
namespace ESRI.ArcGIS
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    public class EventSource : IConnectionPointContainer
    {
        private readonly Dictionary<Guid, ConnectionPoint> m_points = new Dictionary<Guid, ConnectionPoint>();

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            ppCP = Point(riid);
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public ConnectionPoint Point(Guid riid)
        {
            ConnectionPoint point;
            if (!m_points.TryGetValue(riid, out point))
                m_points[riid] = point = new ConnectionPoint(this, riid);
            return point;
        }

        /// <summary>
        /// The event interface T (an *_Event interface) as the provider that its ComEventInterface
        /// attribute names, made over this source.
        /// </summary>
        public T Events<T>()
        {
            var events = (ComEventInterfaceAttribute)Attribute.GetCustomAttribute(typeof(T), typeof(ComEventInterfaceAttribute));
            return (T)Activator.CreateInstance(events.EventProvider, this);
        }

        /// <summary>
        /// Calls method on every sink advised on the event interface; ref and out arguments come
        /// back in args. Returns the last sink's return value.
        /// </summary>
        public object Fire(Type eventInterface, string method, params object[] args)
        {
            object result = null;
            foreach (object sink in Point(eventInterface.GUID).Sinks.ToList())
                result = eventInterface.GetMethod(method).Invoke(sink, args);
            return result;
        }
    }

    public class ConnectionPoint : IConnectionPoint
    {
        private readonly EventSource m_container;
        private readonly Guid m_iid;
        private readonly Dictionary<int, object> m_sinks = new Dictionary<int, object>();
        private int m_lastCookie;

        internal ConnectionPoint(EventSource container, Guid iid)
        {
            m_container = container;
            m_iid = iid;
        }

        public IEnumerable<object> Sinks { get { return m_sinks.Values; } }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++m_lastCookie;
            m_sinks[pdwCookie] = pUnkSink;
        }

        public void Unadvise(int dwCookie)
        {
            if (!m_sinks.Remove(dwCookie))
                throw new ArgumentException("No sink is advised with cookie " + dwCookie);
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = m_iid;
        }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            ppCPC = m_container;
        }

        public void EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }
    }
}
