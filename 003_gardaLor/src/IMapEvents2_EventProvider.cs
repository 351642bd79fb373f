/*
 * Bridges .NET delegates to a COM connection point so callers can subscribe to TableChanged and
 * ActiveGraphicsLayerChanged. Each add call builds a fresh sink helper that carries just that one
 * delegate, advises it and keeps it in one shared list with its cookie. Each remove call unadvises
 * and drops the first matching sink. The connection point is looked up on the first add and
 * released when the last sink goes, so subscribe and unsubscribe can repeat.
 */
using System.Collections;
using System.Runtime.InteropServices.ComTypes;

namespace gardaLor
{
    /// <summary>
    /// gardaLor.IMapEvents2_EventProvider
    /// </summary>
    internal sealed partial class IMapEvents2_EventProvider : IMapEvents2_Event, System.IDisposable
    {
        /// <summary>
        /// Asks the container given to the constructor for the connection point of the event
        /// interface and starts an empty sink list. It runs only while m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            System.Guid iid = new System.Guid(new byte[] {
                    0x7B, 0x96, 0x8A, 0x63, 0x27, 0x17, 0xC3, 0x4B, 0xBD, 0x0D, 0x22,
                    0x41, 0x3F, 0x41, 0x13, 0x82 });
            m_ConnectionPointContainer.FindConnectionPoint(
                ref iid, 
                    out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }

        public void add_TableChanged(IMapEvents2_TableChangedEventHandler opDelegate)
        {
            // Both events share the list and the connection point, so every add and remove locks
            // the provider instance to keep two calls from changing them at once.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IMapEvents2_SinkHelper sinkHelper = new IMapEvents2_SinkHelper();
                int cookie = 0;
                IMapEvents2_SinkHelper pSink = sinkHelper;
                // If Advise throws, the new sink never reaches the list, and finally still
                // releases the lock.
                m_ConnectionPoint.Advise(pSink, out cookie);
                // Unadvise needs this exact cookie to detach this sink later.
                pSink.m_dwCookie = cookie;
                pSink.m_TableChangedDelegate = opDelegate;
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Only the first sink whose delegate equals opDelegate is removed, so a handler added
        /// twice needs two removes. A null or unknown delegate, or a null list, changes nothing.
        /// </summary>
        public void remove_TableChanged(IMapEvents2_TableChangedEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    var iCount = m_aEventSinkHelpers.Count;
                    var index = 0;
                    if (0 < iCount)
                    {
                        do
                        {
                            IMapEvents2_SinkHelper pSink = (IMapEvents2_SinkHelper)m_aEventSinkHelpers[index];
                            // Delegate equality compares target and method. The null check passes
                            // over sinks made for the other event.
                            if (pSink.m_TableChangedDelegate != null && pSink.m_TableChangedDelegate.Equals(opDelegate))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                                // iCount was read before RemoveAt, so 1 means the list is now
                                // empty. The connection point is released and both fields are
                                // cleared, so the next add calls Init again. With 3 sinks,
                                // removing one leaves 2 and keeps the connection point.
                                if (iCount <= 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = index + 1;
                        } while (index < iCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// This follows the TableChanged path, but only the ActiveGraphicsLayerChanged field of the
        /// new sink is set, and the sink joins the same list.
        /// </summary>
        public void add_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IMapEvents2_SinkHelper sinkHelper = new IMapEvents2_SinkHelper();
                int cookie = 0;
                IMapEvents2_SinkHelper pSink = sinkHelper;
                m_ConnectionPoint.Advise(pSink, out cookie);
                pSink.m_dwCookie = cookie;
                pSink.m_ActiveGraphicsLayerChangedDelegate = opDelegate;
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    var iCount = m_aEventSinkHelpers.Count;
                    var index = 0;
                    if (0 < iCount)
                    {
                        do
                        {
                            IMapEvents2_SinkHelper pSink = (IMapEvents2_SinkHelper)m_aEventSinkHelpers[index];
                            if (pSink.m_ActiveGraphicsLayerChangedDelegate != null && pSink.m_ActiveGraphicsLayerChangedDelegate.Equals(opDelegate))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                                if (iCount <= 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = index + 1;
                        } while (index < iCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        // constructor/destructor
        public IMapEvents2_EventProvider(object pConnectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pConnectionPointContainer;
        }

        /// <summary>
        /// Calls Finalize directly, then GC.SuppressFinalize so the runtime does not also finalize
        /// the object later.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        // private members
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first add and after the last remove; the add methods test this to decide
        /// whether to call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
    }
}
