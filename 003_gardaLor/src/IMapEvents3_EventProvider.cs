/*
 * Lets .NET code handle the BeginBuildCache and EndBuildCache notifications of a COM map source.
 * IMapEvents3_SinkHelper is the COM-visible object the source calls; it forwards each callback to
 * a delegate field when that field is set. IMapEvents3_EventProvider creates one such sink per
 * subscribed handler and advises it on the connection point, storing the cookie on the sink.
 * Removing the last sink releases the connection point until the next add.
 */
using System.Collections;
using System.Runtime.InteropServices.ComTypes;

namespace gardaLor
{
    /// <summary>
    /// ClassInterfaceType.None means COM sees only the implemented IMapEvents3 interface, and
    /// FHidden hides the type in type library browsers. The provider fills in the public fields
    /// after construction.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IMapEvents3_SinkHelper : ESRI.ArcGIS.Carto.IMapEvents3
    {
        /// <summary>
        /// Called by the event source. A sink made for EndBuildCache has this field null and does
        /// nothing here.
        /// </summary>
        public void BeginBuildCache(ESRI.ArcGIS.Carto.IMap map)
        {
            if (m_BeginBuildCacheDelegate != null)
                m_BeginBuildCacheDelegate(map);
        }

        public void EndBuildCache(ESRI.ArcGIS.Carto.IMap map)
        {
            if (m_EndBuildCacheDelegate != null)
                m_EndBuildCacheDelegate(map);
        }

        /// <summary>
        /// At most one of these two delegates is set on any sink the provider creates. Each add
        /// call sets only its own field on a new sink.
        /// </summary>
        public IMapEvents3_BeginBuildCacheEventHandler m_BeginBuildCacheDelegate;
        public IMapEvents3_EndBuildCacheEventHandler m_EndBuildCacheDelegate;
        /// <summary>
        /// Cookie from Advise, used by the provider's remove methods to Unadvise this sink; it
        /// stays 0 until Advise returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// gardaLor.IMapEvents3_SinkHelper.
        /// constructor/destructor
        /// </summary>
        internal IMapEvents3_SinkHelper()
        {
            // Every callback is a no-op until the provider assigns a delegate.
            m_dwCookie = 0;
            m_BeginBuildCacheDelegate = null;
            m_EndBuildCacheDelegate = null;
        }
    }

    /// <summary>
    /// gardaLor.IMapEvents3_EventProvider
    /// </summary>
    internal sealed partial class IMapEvents3_EventProvider : IMapEvents3_Event, System.IDisposable
    {
        /// <summary>
        /// Fetches the connection point for this event interface and replaces the sink list with a
        /// new empty one. An exception from FindConnectionPoint passes out through the add method.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            System.Guid iid = new System.Guid(new byte[] {
                    0x86, 0x26, 0xBA, 0xC1, 0xAC, 0x83, 0x40, 0x4D, 0x8B, 0xBB, 0x54,
                    0x8D, 0x3F, 0x22, 0x08, 0x08 });
            m_ConnectionPointContainer.FindConnectionPoint(
                ref iid, 
                    out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Init runs only on the first subscription, or on the first one after the connection point
        /// was released.
        /// </summary>
        public void add_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IMapEvents3_SinkHelper sinkHelper = new IMapEvents3_SinkHelper();
                int cookie = 0;
                IMapEvents3_SinkHelper pSink = sinkHelper;
                // The delegate is assigned after Advise returns. A callback that arrives in
                // between finds a null field and is skipped.
                m_ConnectionPoint.Advise(pSink, out cookie);
                pSink.m_dwCookie = cookie;
                pSink.m_BeginBuildCacheDelegate = opDelegate;
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Sinks for both events share one list. The scan looks only at BeginBuildCache delegates
        /// and stops at the first match.
        /// </summary>
        public void remove_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler opDelegate)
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
                            IMapEvents3_SinkHelper pSink = (IMapEvents3_SinkHelper)m_aEventSinkHelpers[index];
                            if (pSink.m_BeginBuildCacheDelegate != null && pSink.m_BeginBuildCacheDelegate.Equals(opDelegate))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                                // When the removed sink was the only one, the connection point is
                                // released through ReleaseComObject and both fields are nulled, so
                                // a later add fetches a new one. Otherwise the connection point
                                // stays in use.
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
        /// The sink is created the same way, but its EndBuildCache field gets the handler.
        /// </summary>
        public void add_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IMapEvents3_SinkHelper sinkHelper = new IMapEvents3_SinkHelper();
                int cookie = 0;
                IMapEvents3_SinkHelper pSink = sinkHelper;
                m_ConnectionPoint.Advise(pSink, out cookie);
                pSink.m_dwCookie = cookie;
                pSink.m_EndBuildCacheDelegate = opDelegate;
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler opDelegate)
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
                            IMapEvents3_SinkHelper pSink = (IMapEvents3_SinkHelper)m_aEventSinkHelpers[index];
                            if (pSink.m_EndBuildCacheDelegate != null && pSink.m_EndBuildCacheDelegate.Equals(opDelegate))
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
        public IMapEvents3_EventProvider(object pConnectionPointContainer)
        {
            // This only stores the container after casting it. The cast throws
            // InvalidCastException if the object lacks IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer)pConnectionPointContainer;
        }

        /// <summary>
        /// After Finalize is called directly, GC.SuppressFinalize keeps the runtime from finalizing
        /// the instance later.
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
        /// Shared by all four add and remove methods under the instance lock.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
    }
}
