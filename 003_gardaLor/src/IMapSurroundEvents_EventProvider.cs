/*
 * Routes the ContentsChanged, BeforeDraw and AfterDraw notifications of a COM map surround to .NET
 * delegates. The source calls IMapSurroundEvents_SinkHelper, which checks its delegate field for
 * that callback and invokes it when set. The provider gives each add call its own sink, advises
 * it, and records the sink with its cookie in a list shared by all three events. Remove finds the
 * first sink whose delegate for that event equals the argument, unadvises it and drops it. The
 * last removal also releases the connection point.
 */
using System.Collections;
using System.Runtime.InteropServices.ComTypes;

namespace gardaLor
{
    /// <summary>
    /// With no class interface, COM reaches this object only through IMapSurroundEvents; FHidden
    /// keeps the type out of type library listings. The constructor is internal, so only this
    /// assembly creates sinks.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IMapSurroundEvents_SinkHelper : ESRI.ArcGIS.Carto.IMapSurroundEvents
    {
        /// <summary>
        /// This callback has no arguments. The delegate is called only when this sink was created
        /// for ContentsChanged.
        /// </summary>
        public void ContentsChanged()
        {
            if (m_ContentsChangedDelegate != null)
                m_ContentsChangedDelegate();
        }

        /// <summary>
        /// The display object from the source is passed to the handler unchanged.
        /// </summary>
        public void BeforeDraw(ESRI.ArcGIS.Display.IDisplay display)
        {
            if (m_BeforeDrawDelegate != null)
                m_BeforeDrawDelegate(display);
        }

        /// <summary>
        /// Works like BeforeDraw, but for the AfterDraw field.
        /// </summary>
        public void AfterDraw(ESRI.ArcGIS.Display.IDisplay display)
        {
            if (m_AfterDrawDelegate != null)
                m_AfterDrawDelegate(display);
        }

        /// <summary>
        /// A sink created by the provider has exactly one of these three fields set. The other two
        /// stay null, so their callbacks return at once.
        /// </summary>
        public IMapSurroundEvents_ContentsChangedEventHandler m_ContentsChangedDelegate;
        public IMapSurroundEvents_BeforeDrawEventHandler m_BeforeDrawDelegate;
        public IMapSurroundEvents_AfterDrawEventHandler m_AfterDrawDelegate;
        /// <summary>
        /// Holds the cookie Advise returned; zero until then.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// gardaLor.IMapSurroundEvents_SinkHelper.
        /// constructor/destructor
        /// </summary>
        internal IMapSurroundEvents_SinkHelper()
        {
            // Callbacks arriving before the provider assigns a delegate fall through the null
            // checks.
            m_dwCookie = 0;
            m_ContentsChangedDelegate = null;
            m_BeforeDrawDelegate = null;
            m_AfterDrawDelegate = null;
        }
    }

    /// <summary>
    /// gardaLor.IMapSurroundEvents_EventProvider
    /// </summary>
    internal sealed partial class IMapSurroundEvents_EventProvider : IMapSurroundEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Called lazily by the add methods, so a provider that never gets a subscriber never asks
        /// the container for a connection point.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            System.Guid iid = new System.Guid(new byte[] {
                    0x87, 0x8F, 0xCA, 0x0D, 0xA7, 0xAF, 0xD2, 0x11, 0x87, 0xFB, 0x00,
                    0x00, 0xF8, 0x75, 0x17, 0x20 });
            m_ConnectionPointContainer.FindConnectionPoint(
                ref iid, 
                    out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            // A new list is created here, after the previous one was nulled on the last removal.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The sequence is: take the lock, create the connection point if missing, then create and
        /// advise a sink. Finally the cookie and handler are stored on the sink and it is listed.
        /// </summary>
        public void add_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IMapSurroundEvents_SinkHelper sinkHelper = new IMapSurroundEvents_SinkHelper();
                int cookie = 0;
                IMapSurroundEvents_SinkHelper pSink = sinkHelper;
                // Each sink is advised on its own, so three handlers mean three advisories and
                // three cookies on one connection point.
                m_ConnectionPoint.Advise(pSink, out cookie);
                pSink.m_dwCookie = cookie;
                pSink.m_ContentsChangedDelegate = opDelegate;
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matching uses Delegate.Equals, so a separately created delegate to the same method and
        /// target counts as the same handler. A null argument never matches because stored
        /// delegates are non-null.
        /// </summary>
        public void remove_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // A null list means nothing was ever added, or everything was removed, so there is
                // nothing to do.
                if (m_aEventSinkHelpers != null)
                {
                    var iCount = m_aEventSinkHelpers.Count;
                    var index = 0;
                    if (0 < iCount)
                    {
                        do
                        {
                            IMapSurroundEvents_SinkHelper pSink = (IMapSurroundEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Sinks made for BeforeDraw or AfterDraw have a null ContentsChanged
                            // field and are skipped.
                            if (pSink.m_ContentsChangedDelegate != null && pSink.m_ContentsChangedDelegate.Equals(opDelegate))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                                // The count before removal decides. A list of 1 is now empty, so
                                // the connection point is released and both fields reset. A list
                                // of 4 drops to 3 and keeps the connection point.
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
        /// Identical to add_ContentsChanged except that the handler goes into m_BeforeDrawDelegate.
        /// </summary>
        public void add_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IMapSurroundEvents_SinkHelper sinkHelper = new IMapSurroundEvents_SinkHelper();
                int cookie = 0;
                IMapSurroundEvents_SinkHelper pSink = sinkHelper;
                m_ConnectionPoint.Advise(pSink, out cookie);
                pSink.m_dwCookie = cookie;
                pSink.m_BeforeDrawDelegate = opDelegate;
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Only one matching BeforeDraw sink is removed per call, because the loop breaks after the
        /// first hit.
        /// </summary>
        public void remove_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler opDelegate)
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
                            IMapSurroundEvents_SinkHelper pSink = (IMapSurroundEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (pSink.m_BeforeDrawDelegate != null && pSink.m_BeforeDrawDelegate.Equals(opDelegate))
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

        /// <summary>
        /// The handler goes into m_AfterDrawDelegate; the rest matches the other add methods.
        /// </summary>
        public void add_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler opDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IMapSurroundEvents_SinkHelper sinkHelper = new IMapSurroundEvents_SinkHelper();
                int cookie = 0;
                IMapSurroundEvents_SinkHelper pSink = sinkHelper;
                m_ConnectionPoint.Advise(pSink, out cookie);
                pSink.m_dwCookie = cookie;
                pSink.m_AfterDrawDelegate = opDelegate;
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The scan runs over the list shared with the other two events and compares only AfterDraw
        /// delegates.
        /// </summary>
        public void remove_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler opDelegate)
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
                            IMapSurroundEvents_SinkHelper pSink = (IMapSurroundEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (pSink.m_AfterDrawDelegate != null && pSink.m_AfterDrawDelegate.Equals(opDelegate))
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
        public IMapSurroundEvents_EventProvider(object pConnectionPointContainer)
        {
            // The cast throws if the object does not implement IConnectionPointContainer. The
            // connection point itself is fetched on the first add.
            m_ConnectionPointContainer = (IConnectionPointContainer)pConnectionPointContainer;
        }

        /// <summary>
        /// Finalize is invoked directly, and GC.SuppressFinalize then removes the object from
        /// finalization.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        // private members
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null until the first add and again after the last remove; every access is under the
        /// instance lock.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
    }
}
